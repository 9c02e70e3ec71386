/*
 * Accumulates log text in a StringBuilder and indents each line by two spaces per Indent level.
 * The log can be rendered as plain text, as text escaped for a single-quoted JavaScript literal,
 * or as HTML.
 */
using System;
using System.Linq;
using System.Text;
using System.Web;

namespace Prinevia.Common.Logging
{
    public class SimpleLogObject
    {
        private const int indentLength = 2;
        private StringBuilder _log;
        private int _indent;

        public int Indent
        {
            get { return _indent; }
            // Negative levels clamp to zero, so the padding computed in AppendLog is never
            // negative.
            set { _indent = Math.Max(value, 0); }
        }

        public SimpleLogObject() : base()
        {
            _log = new StringBuilder();
        }

        public void AppendLog(string Format, params object[] args)
        {
            // The text is formatted first, then split on CRLF or LF so that every embedded line
            // gets the indent. At Indent 2, "a\nb" appends "    a" and "    b" as two separate
            // lines.
            String[] logs = String.Format(Format, args).Split(new String[] { "\r\n", "\n" }, StringSplitOptions.None);

            foreach (String log in logs)
            {
                _log.AppendLine(new string(' ', Indent * indentLength) + log);
            }
        }

        public void AppendLine()
        {
            _log.AppendLine();
        }

        /// <summary>
        /// The new modifier hides object.ToString instead of overriding it, so a call made through
        /// an object reference returns the type name, not the log.
        /// </summary>
        public new string ToString()
        {
            return _log.ToString();
        }

        public string ToJavaScriptString()
        {
            // Escapes backslashes, newlines and single quotes so the text can sit inside a single-quoted
            // JavaScript literal.
            return _log.ToString().Replace(@"\", @"\\").Replace(Environment.NewLine, @"\n").Replace("'", @"\'");
        }

        public string ToHtmlString()
        {
            // Encoding runs first, so the inserted <br/> and &nbsp; are not escaped afterwards.
            return HttpUtility.HtmlEncode(_log.ToString()).Replace(Environment.NewLine, @"<br/>").Replace(" ", @"&nbsp;").Replace("'", @"\'");
        }
    }
}
