// Stand-in for the ComponentOne PDF library (C1.C1Pdf), written from the parts' callers: a document
// whose drawing calls go onto PDFsharp pages, saved as a real PDF file.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using PdfSharp.Drawing;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace C1.C1Pdf
{
    /// <summary>
    /// Sends drawing calls onto PDFsharp pages. The first page is made on the first drawing call or
    /// PageRectangle read, and its graphics are released before each new page and before saving.
    /// </summary>
    public class C1PdfDocument : Component
    {
        private readonly PdfDocument _doc = new PdfDocument();
        private PdfPage _page;
        private XGraphics _gfx;
        private bool _landscape;

        static C1PdfDocument() { SystemFonts.Install(); }

        public C1PdfDocument() { }
        public C1PdfDocument(System.Drawing.Printing.PaperKind paperKind) { PaperKind = paperKind; }
        public C1PdfDocument(System.Drawing.Printing.PaperKind paperKind, bool landscape) { PaperKind = paperKind; _landscape = landscape; }

        public System.Drawing.Printing.PaperKind PaperKind { get; set; } = System.Drawing.Printing.PaperKind.Letter;
        public bool Landscape
        {
            get => _landscape;
            set { _landscape = value; if (_page != null && _doc.PageCount == 1 && _gfx == null) Orient(_page); }
        }
        public PdfDocumentInfo DocumentInfo => new PdfDocumentInfo(_doc);
        public int CurrentPage => Math.Max(0, _doc.PageCount - 1);
        public int PageCount => _doc.PageCount;

        private void Orient(PdfPage p)
        {
            // Only A4 gets its own size; every other PaperKind gives Letter here, unlike the real
            // library, which sizes pages by their paper kind.
            var size = PaperKind == System.Drawing.Printing.PaperKind.A4 ? new XSize(595, 842) : new XSize(612, 792);
            p.Width = XUnit.FromPoint(_landscape ? size.Height : size.Width);
            p.Height = XUnit.FromPoint(_landscape ? size.Width : size.Height);
        }

        private XGraphics G
        {
            get
            {
                if (_page == null) { _page = _doc.AddPage(); Orient(_page); }
                return _gfx ?? (_gfx = XGraphics.FromPdfPage(_page));
            }
        }

        public RectangleF PageRectangle
        {
            get
            {
                if (_page == null) { _page = _doc.AddPage(); Orient(_page); }
                return new RectangleF(0, 0, (float)_page.Width.Point, (float)_page.Height.Point);
            }
        }

        public void NewPage()
        {
            _gfx?.Dispose(); _gfx = null;
            _page = _doc.AddPage(); Orient(_page);
        }

        private static XColor Col(Color c) => XColor.FromArgb(c.A, c.R, c.G, c.B);
        private static XBrush BrushOf(Brush b) => new XSolidBrush(Col(b is SolidBrush sb ? sb.Color : Color.Black));
        private static XPen PenOf(Pen p) => new XPen(Col(p.Color), p.Width);
        private static XFont FontOf(Font f)
        {
            var st = XFontStyleEx.Regular;
            if (f.Bold) st |= XFontStyleEx.Bold;
            if (f.Italic) st |= XFontStyleEx.Italic;
            return new XFont(f.Name, f.SizeInPoints, st);
        }
        private static XStringFormat FormatOf(StringFormat sf)
        {
            var x = new XStringFormat();
            if (sf == null) { x.Alignment = XStringAlignment.Near; x.LineAlignment = XLineAlignment.Near; return x; }
            x.Alignment = sf.Alignment == StringAlignment.Center ? XStringAlignment.Center : sf.Alignment == StringAlignment.Far ? XStringAlignment.Far : XStringAlignment.Near;
            x.LineAlignment = sf.LineAlignment == StringAlignment.Center ? XLineAlignment.Center : sf.LineAlignment == StringAlignment.Far ? XLineAlignment.Far : XLineAlignment.Near;
            return x;
        }

        public void DrawString(string text, Font font, Brush brush, RectangleF rc) => DrawString(text, font, brush, rc, null);
        /// <summary>
        /// Text breaks only at its own line breaks and is never word-wrapped to the rectangle's
        /// width, unlike the real library.
        /// </summary>
        public void DrawString(string text, Font font, Brush brush, RectangleF rc, StringFormat sf)
        {
            if (string.IsNullOrEmpty(text)) return;
            var xf = FontOf(font); var fmt = FormatOf(sf);
            var lines = text.Replace("\r", "").Split('\n');
            double lh = xf.GetHeight();
            double total = lh * lines.Length;
            double y = fmt.LineAlignment == XLineAlignment.Center ? rc.Y + (rc.Height - total) / 2 : fmt.LineAlignment == XLineAlignment.Far ? rc.Bottom - total : rc.Y;
            var lineFmt = new XStringFormat { Alignment = fmt.Alignment, LineAlignment = XLineAlignment.Near };
            foreach (var line in lines) { G.DrawString(line, xf, BrushOf(brush), new XRect(rc.X, y, rc.Width, lh), lineFmt); y += lh; }
        }
        public void DrawString(string text, Font font, Brush brush, PointF pt) => G.DrawString(text ?? "", FontOf(font), BrushOf(brush), pt.X, pt.Y + font.SizeInPoints, XStringFormats.Default);
        public void DrawRectangle(Pen pen, RectangleF rc) => G.DrawRectangle(PenOf(pen), rc.X, rc.Y, rc.Width, rc.Height);
        public void DrawRectangle(Pen pen, Rectangle rc) => DrawRectangle(pen, (RectangleF)rc);
        public void DrawRectangle(Pen pen, float x, float y, float w, float h) => DrawRectangle(pen, new RectangleF(x, y, w, h));
        public void FillRectangle(Brush brush, RectangleF rc) => G.DrawRectangle(BrushOf(brush), rc.X, rc.Y, rc.Width, rc.Height);
        public void DrawLine(Pen pen, float x1, float y1, float x2, float y2) => G.DrawLine(PenOf(pen), x1, y1, x2, y2);
        public void DrawImage(Image img, RectangleF rc)
        {
            using (var ms = new MemoryStream())
            {
                img.Save(ms, System.Drawing.Imaging.ImageFormat.Png);
                ms.Position = 0;
                using (var xi = XImage.FromStream(ms)) G.DrawImage(xi, rc.X, rc.Y, rc.Width, rc.Height);
            }
        }
        /// <summary>
        /// Alignment and size mode are ignored here, so the image is always stretched into the
        /// rectangle, unlike the real library.
        /// </summary>
        public void DrawImage(Image img, RectangleF rc, ContentAlignment align, ImageSizeModeEnum mode) => DrawImage(img, rc);

        public void Save(string fileName)
        {
            if (_page == null) NewPage();
            _gfx?.Dispose(); _gfx = null;
            _doc.Save(fileName);
        }
        public void Save(Stream stream)
        {
            if (_page == null) NewPage();
            _gfx?.Dispose(); _gfx = null;
            _doc.Save(stream, false);
        }
        /// <summary>
        /// Clear does nothing in this stub, while the real document discards its content.
        /// </summary>
        public void Clear() { }
    }

    public enum ImageSizeModeEnum { Clip, Stretch, Scale }

    public class PdfDocumentInfo
    {
        private readonly PdfDocument _d;
        internal PdfDocumentInfo(PdfDocument d) { _d = d; }
        public string Title { get => _d.Info.Title; set => _d.Info.Title = value; }
        public string Author { get => _d.Info.Author; set => _d.Info.Author = value; }
        public string Subject { get => _d.Info.Subject; set => _d.Info.Subject = value; }
        public string Creator { get => _d.Info.Creator; set => _d.Info.Creator = value; }
    }

    // PDFsharp finds no fonts on its own outside Windows: this resolver serves the machine's TrueType
    // files, any family falling back to a sans-serif face.
    internal class SystemFonts : IFontResolver
    {
        private static readonly Dictionary<string, string> Files = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
        internal static void Install()
        {
            if (GlobalFontSettings.FontResolver != null) return;
            foreach (var dir in new[] { "/usr/share/fonts", "/usr/local/share/fonts", Environment.GetFolderPath(Environment.SpecialFolder.Fonts) })
                if (!string.IsNullOrEmpty(dir) && Directory.Exists(dir))
                    foreach (var f in Directory.EnumerateFiles(dir, "*.ttf", SearchOption.AllDirectories))
                        Files[Path.GetFileNameWithoutExtension(f)] = f;
            GlobalFontSettings.FontResolver = new SystemFonts();
        }
        private static string Pick(bool bold, bool italic)
        {
            string[] names = bold && italic ? new[] { "DejaVuSans-BoldOblique", "LiberationSans-BoldItalic" }
                : bold ? new[] { "DejaVuSans-Bold", "LiberationSans-Bold", "arialbd" }
                : italic ? new[] { "DejaVuSans-Oblique", "LiberationSans-Italic", "ariali" }
                : new[] { "DejaVuSans", "LiberationSans-Regular", "arial" };
            foreach (var n in names) if (Files.ContainsKey(n)) return n;
            return Files.Keys.FirstOrDefault(k => bold ? k.Contains("Bold") : !k.Contains("Bold")) ?? Files.Keys.First();
        }
        public FontResolverInfo ResolveTypeface(string familyName, bool isBold, bool isItalic) => new FontResolverInfo(Pick(isBold, isItalic));
        public byte[] GetFont(string faceName) => File.ReadAllBytes(Files[faceName]);
    }
}
