/*
 * A single shared LogWriter instance, created lazily by Instance, that sends each log line as a
 * separate plain-text email through the SMTP host in Host; Log is a second name for WriteLine.
 */
using System;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis;
using System.Net.Mail;

namespace Prinevia.Common.Diagnostics
{
    public class MailWriter : LogWriter
    {
        private static MailWriter _instance;

        /// <summary>
        /// Private constructor for the singleton
        /// </summary>
        protected MailWriter()
        {
        }

        /// <summary>SMTP host the log lines go to; the port comes from system.net/mailSettings.</summary>
        public string Host { get; set; } = "smtp.mailhost.example";

        /// <summary>
        /// Singleton's accessor
        /// </summary>
        public static MailWriter Instance
        {
            get {
                if (_instance == null)
                    _instance = new MailWriter();
                return _instance;
            }
        }

        /// <summary>
        /// Zend een email
        /// </summary>
        /// <param name="format"></param>
        /// <param name="args"></param>
        public void Log(string format, params object[] args)
        {
            WriteLine(format, args);
        }

        public override void WriteLine(string format, params object[] args)
        {
            MailMessage message = new MailMessage();
            // A new message and client are built for every line, and Send runs synchronously, so
            // each call waits for the mail server.
            SmtpClient client = new SmtpClient(Host);
            
            message.From = new MailAddress("debuglog@mailhost.example");
            message.To.Add(new MailAddress("debuglog@mailhost.example"));
            message.IsBodyHtml = false;
            // The subject holds the send time on a 12-hour clock; the body is the formatted line
            // with its timestamp or interval prefix.
            message.Subject = String.Format("DebugLog {0:hh:mm:ss}", DateTime.Now);
            message.Body = Message(format, args);

            // A failed send is only traced and does not reach the caller.
            try {
                client.Send(message);
            } catch (Exception ex) {
                Trace.TraceError(ex.Message);
            }
        }
    }
}
