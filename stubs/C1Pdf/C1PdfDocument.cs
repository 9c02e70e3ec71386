// Stands in for ComponentOne C1.C1Pdf (C1PdfDocument and the members 009 calls), drawing with PDFsharp 6.2.4.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.IO;
using System.Text.RegularExpressions;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Drawing.Layout;
using PdfSharp.Fonts;
using PdfSharp.Pdf;
using PdfSharp.Pdf.IO;

namespace C1.C1Pdf
{
    public enum ImageQualityEnum { Low, Medium, Default, High }

    public class PdfPageCollection
    {
        private readonly Func<PdfDocument> _doc;
        internal PdfPageCollection(Func<PdfDocument> doc) { _doc = doc; }
        public int Count => _doc().PageCount;
    }

    /// <summary>Positions and sizes in points, origin at the top left of the page.</summary>
    public class C1PdfDocument
    {
        private PdfDocument _doc = new PdfDocument();
        private PdfPage _page;
        private XGraphics _gfx;
        private PaperKind _paperKind = PaperKind.Letter;
        private bool _landscape;
        private static readonly XGraphics Measure;

        static C1PdfDocument()
        {
            if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new DejaVuFontResolver();
            Measure = XGraphics.CreateMeasureContext(new XSize(2000, 2000), XGraphicsUnit.Point, XPageDirection.Downwards, null);
        }

        public C1PdfDocument() { NewPage(); }

        public ImageQualityEnum ImageQuality { get; set; } = ImageQualityEnum.Default;
        public bool Landscape { get => _landscape; set { _landscape = value; ApplySize(); } }
        public PaperKind PaperKind { get => _paperKind; set { _paperKind = value; ApplySize(); } }
        public PdfPageCollection Pages => new PdfPageCollection(() => _doc);

        public SizeF PageSize
        {
            get
            {
                XSize s = Enum.TryParse(_paperKind.ToString(), out PageSize ps) ? PageSizeConverter.ToSize(ps) : PageSizeConverter.ToSize(PdfSharp.PageSize.Letter);
                return _landscape ? new SizeF((float)s.Height, (float)s.Width) : new SizeF((float)s.Width, (float)s.Height);
            }
        }

        /// <summary>Paper kind and orientation apply to the current page and to the pages after it.</summary>
        private void ApplySize()
        {
            _gfx?.Dispose(); _gfx = null;
            _page.Width = XUnit.FromPoint(PageSize.Width);
            _page.Height = XUnit.FromPoint(PageSize.Height);
        }

        private XGraphics Gfx => _gfx ?? (_gfx = XGraphics.FromPdfPage(_page, XGraphicsPdfPageOptions.Append));

        public void NewPage()
        {
            _gfx?.Dispose(); _gfx = null;
            _page = _doc.AddPage();
            ApplySize();
        }

        public SizeF MeasureString(string text, Font font)
        {
            XSize s = Measure.MeasureString(text, ToXFont(font));
            return new SizeF((float)s.Width, (float)s.Height);
        }

        public void AddBookmark(string text, int level, float y)
        {
            var outlines = _doc.Outlines;
            for (int i = 0; i < level && outlines.Count > 0; i++) outlines = outlines[outlines.Count - 1].Outlines;
            var o = outlines.Add(text, _page, true);
            o.PageDestinationType = PdfPageDestinationType.Xyz;
            o.Top = PageSize.Height - y;
        }

        public void DrawImage(Image img, RectangleF rc)
        {
            var ms = new MemoryStream();
            img.Save(ms, ImageQuality == ImageQualityEnum.High ? ImageFormat.Png : ImageFormat.Jpeg);
            ms.Position = 0;
            using (var x = XImage.FromStream(ms)) Gfx.DrawImage(x, rc.X, rc.Y, rc.Width, rc.Height);
        }

        public void DrawLine(Pen pen, float x1, float y1, float x2, float y2) => Gfx.DrawLine(ToXPen(pen), x1, y1, x2, y2);
        public void FillRectangle(Brush brush, float x, float y, float width, float height) => Gfx.DrawRectangle(ToXBrush(brush), x, y, width, height);
        public void DrawRectangle(Pen pen, float x, float y, float width, float height) => Gfx.DrawRectangle(ToXPen(pen), x, y, width, height);

        public void DrawString(string text, Font font, Brush brush, PointF pt) =>
            Gfx.DrawString(text, ToXFont(font), ToXBrush(brush), new XRect(pt.X, pt.Y, 0, 0), XStringFormats.TopLeft);

        /// <summary>Draws the plain text of an RTF string (or plain text), wrapped inside the rectangle.</summary>
        public void DrawStringRtf(string text, Font font, Brush brush, RectangleF rc)
        {
            if (text.StartsWith(@"{\rtf"))
                text = Regex.Replace(Regex.Replace(text, @"\\par[d]?\b ?", "\n"), @"\{\\\*[^}]*\}|\\[a-z]+-?\d* ?|[{}]", "").Trim();
            // Draws wrapped plain text in one font and brush, whereas ComponentOne's DrawStringRtf
            // renders the RTF's own fonts, colours and paragraph formatting.
            new XTextFormatter(Gfx).DrawString(text, ToXFont(font), ToXBrush(brush), new XRect(rc.X, rc.Y, rc.Width, rc.Height));
        }

        public void Save(Stream stream) { byte[] b = ToBytes(); stream.Write(b, 0, b.Length); }
        public void Save(string fileName) => File.WriteAllBytes(fileName, ToBytes());

        /// <summary>PDFsharp saves a document once: the saved bytes are opened again, so drawing and saving can go on.</summary>
        private byte[] ToBytes()
        {
            _gfx?.Dispose(); _gfx = null;
            var ms = new MemoryStream();
            _doc.Save(ms, false);
            _doc = PdfReader.Open(new MemoryStream(ms.ToArray()), PdfDocumentOpenMode.Modify);
            _page = _doc.Pages[_doc.PageCount - 1];
            return ms.ToArray();
        }

        private static XFont ToXFont(Font f) =>
            new XFont(f.OriginalFontName ?? f.Name, f.SizeInPoints, (XFontStyleEx)(int)(f.Style & (FontStyle.Bold | FontStyle.Italic | FontStyle.Underline | FontStyle.Strikeout)));

        private static XColor ToXColor(Color c) => XColor.FromArgb(c.ToArgb());
        private static XBrush ToXBrush(Brush b) => new XSolidBrush(ToXColor(b is SolidBrush sb ? sb.Color : Color.Black));

        private static XPen ToXPen(Pen p) =>
            new XPen(ToXColor(p.PenType == PenType.SolidColor && p.Brush is SolidBrush sb ? sb.Color : p.Color), p.Width) { DashStyle = (XDashStyle)(int)p.DashStyle };
    }

    /// <summary>Arial and other families map to the machine's DejaVu Sans; names with "Narrow" to DejaVu Sans Condensed.</summary>
    internal class DejaVuFontResolver : IFontResolver
    {
        private const string Dir = "/usr/share/fonts/truetype/dejavu/";

        /// <summary>
        /// Every family resolves to DejaVu, so measured and drawn widths differ from those of the
        /// requested font, which ComponentOne uses.
        /// </summary>
        public FontResolverInfo ResolveTypeface(string familyName, bool bold, bool italic) =>
            new FontResolverInfo((familyName.Contains("Narrow") ? "DejaVuSansCondensed" : "DejaVuSans") +
                (bold && italic ? "-BoldOblique" : bold ? "-Bold" : italic ? "-Oblique" : ""));

        public byte[] GetFont(string faceName) => File.ReadAllBytes(Dir + faceName + ".ttf");
    }
}
