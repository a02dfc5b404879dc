// Stand-in for the ComponentOne print-preview library (C1.C1Preview, C1.Win.C1Preview), written from the
// parts' callers: a C1PrintDocument keeps its render objects (text, paragraphs, tables, areas), lays their
// text and table cells out in order onto pages (page header and footer with [PageNo]/[PageCount], table
// header rows repeated on each page) and draws them through System.Drawing.Printing; C1PrintPreviewControl
// shows that document in a System.Windows.Forms.PrintPreviewControl with print, PDF export and zoom buttons.
// The layout is readable through the document's Body.Children (texts, table cells) and Pages.Count.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace C1.C1Preview
{
    public enum AlignHorzEnum { Left = 0, Center = 1, Right = 2, Justify = 3 }
    public enum UnitTypeEnum { Inch, Cm, Mm, Point }

    // A length; a bare number counts in the document's default unit (inch), a string carries its own
    // unit ("0.5cm", "25.4mm", "1in", "10pt").
    public struct Unit
    {
        public Unit(double value, UnitTypeEnum units) { Value = value; Units = units; _set = true; }
        private readonly bool _set;
        public double Value { get; }
        public UnitTypeEnum Units { get; }
        public bool IsAuto => !_set;
        public static Unit Auto => new Unit();
        internal double Points
        {
            get
            {
                switch (Units)
                {
                    case UnitTypeEnum.Cm: return Value * 72 / 2.54;
                    case UnitTypeEnum.Mm: return Value * 72 / 25.4;
                    case UnitTypeEnum.Point: return Value;
                    default: return Value * 72;
                }
            }
        }
        public static implicit operator Unit(double value) => new Unit(value, UnitTypeEnum.Inch);
        public static implicit operator Unit(string s)
        {
            s = (s ?? "").Trim().ToLowerInvariant();
            if (s == "" || s == "auto") return Auto;
            // Only the suffixes in, cm, mm and pt are taken here, and any other text, such as a
            // percentage or another unit name, throws a FormatException; the library's Unit also
            // parses further units and percentage values.
            var m = Regex.Match(s, @"^([-+]?[0-9]*[.,]?[0-9]+)\s*(in|cm|mm|pt)?$");
            if (!m.Success) throw new FormatException("Unit: " + s);
            double v = double.Parse(m.Groups[1].Value.Replace(',', '.'), CultureInfo.InvariantCulture);
            switch (m.Groups[2].Value)
            {
                case "cm": return new Unit(v, UnitTypeEnum.Cm);
                case "mm": return new Unit(v, UnitTypeEnum.Mm);
                case "pt": return new Unit(v, UnitTypeEnum.Point);
                default: return new Unit(v, UnitTypeEnum.Inch);
            }
        }
    }

    public class LineDef
    {
        public LineDef() : this(new Unit(0.5, UnitTypeEnum.Point), Color.Black) { }
        public LineDef(Unit width, Color color) { Width = width; Color = color; }
        public Unit Width { get; }
        public Color Color { get; }
        public static LineDef Default => new LineDef();
        internal Pen Pen() => new Pen(Color, (float)Width.Points);
    }

    public class Offsets
    {
        public Unit Left { get; set; }
        public Unit Top { get; set; }
        public Unit Right { get; set; }
        public Unit Bottom { get; set; }
        public Unit All { set { Left = Top = Right = Bottom = value; } }
        internal static double P(Unit u) => u.IsAuto ? 0 : u.Points;
    }

    public class Borders
    {
        public LineDef Left { get; set; }
        public LineDef Top { get; set; }
        public LineDef Right { get; set; }
        public LineDef Bottom { get; set; }
        public LineDef All { set { Left = Top = Right = Bottom = value; } }
    }

    // Lines of a table: the outer ones and those between columns (Vert) and rows (Horz).
    public class TableLines : Borders
    {
        public LineDef Vert { get; set; }
        public LineDef Horz { get; set; }
        public new LineDef All { set { Left = Top = Right = Bottom = Vert = Horz = value; } }
    }

    // Font, alignment and colour are ambient: unset, they come from the enclosing object (table row,
    // column, table, area, document); Font reads the effective one.
    public class Style
    {
        internal static readonly Font DefaultFont = new Font("Arial", 10);
        internal Func<Style> Parent;
        internal Font OwnFont;
        internal AlignHorzEnum? OwnAlignHorz;
        public Font Font { get => OwnFont ?? Parent?.Invoke()?.Font ?? DefaultFont; set => OwnFont = value; }
        public AlignHorzEnum TextAlignHorz { get => OwnAlignHorz ?? Parent?.Invoke()?.TextAlignHorz ?? AlignHorzEnum.Left; set => OwnAlignHorz = value; }
        public Offsets Spacing { get; } = new Offsets();
        public Borders Borders { get; } = new Borders();
        public TableLines GridLines { get; } = new TableLines();
    }

    public abstract class RenderObject
    {
        protected RenderObject() { Style = new Style { Parent = () => Parent?.Style }; Children = new RenderObjectCollection(this); }
        public Style Style { get; }
        public RenderObject Parent { get; internal set; }
        public RenderObjectCollection Children { get; }
        public Unit Width { get; set; }
        internal virtual string LayoutText => null;
    }

    public class RenderObjectCollection : IEnumerable<RenderObject>
    {
        private readonly RenderObject _owner;
        private readonly List<RenderObject> _items = new List<RenderObject>();
        internal RenderObjectCollection(RenderObject owner) { _owner = owner; }
        public int Count => _items.Count;
        public RenderObject this[int i] => _items[i];
        public int Add(RenderObject ro) { ro.Parent = _owner; _items.Add(ro); return _items.Count - 1; }
        public IEnumerator<RenderObject> GetEnumerator() => _items.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _items.GetEnumerator();
    }

    public class RenderArea : RenderObject { }
    public class RenderEmpty : RenderObject { }

    public class RenderText : RenderObject
    {
        public RenderText() { }
        public RenderText(string text) { Text = text; }
        private string _text = "";
        public string Text { get => _text; set => _text = value ?? ""; }
        internal override string LayoutText => Text;
    }

    public class RenderParagraph : RenderObject
    {
        public RenderParagraph() { Content = new ParagraphContent(); }
        public ParagraphContent Content { get; }
        internal override string LayoutText => Content.Text;
    }

    public class ParagraphContent
    {
        private readonly System.Text.StringBuilder _sb = new System.Text.StringBuilder();
        public void AddText(string text) => _sb.Append(text);
        public string Text => _sb.ToString();
    }

    // ---- tables
    public class TableCell
    {
        internal TableCell(Func<Style> parent) { Style = new Style { Parent = parent }; }
        private string _text = "";
        public string Text { get => _text; set => _text = value ?? ""; }
        public Style Style { get; }
    }

    public class TableRow
    {
        internal TableRow(Func<Style> parent) { Style = new Style { Parent = parent }; }
        internal readonly Dictionary<int, TableCell> Cells = new Dictionary<int, TableCell>();
        public Unit Height { get; set; }
        public Style Style { get; }
    }

    public class TableCol
    {
        internal TableCol(Func<Style> parent) { Style = new Style { Parent = parent }; }
        public Unit Width { get; set; }
        public Style Style { get; }
    }

    public class TableVectorGroup
    {
        internal TableVectorGroup(int start, int count, Func<Style> parent) { Start = start; Count = count; Style = new Style { Parent = parent }; }
        internal int Start, Count;
        public Style Style { get; }
        // Rows of such a group repeat at the top of every page the table runs on to.
        public bool PageHeader { get; set; }
        internal bool Holds(int i) => i >= Start && i < Start + Count;
    }

    public class TableGroupCollection
    {
        private readonly RenderTable _t;
        internal readonly List<TableVectorGroup> Items = new List<TableVectorGroup>();
        internal TableGroupCollection(RenderTable t) { _t = t; }
        public TableVectorGroup this[int start, int count]
        {
            get
            {
                var g = Items.FirstOrDefault(x => x.Start == start && x.Count == count);
                if (g == null) Items.Add(g = new TableVectorGroup(start, count, () => _t.Style));
                return g;
            }
        }
    }

    public class TableRowCollection
    {
        private readonly RenderTable _t;
        internal readonly List<TableRow> Items = new List<TableRow>();
        internal TableRowCollection(RenderTable t) { _t = t; }
        public int Count => Items.Count;
        public TableRow this[int i] { get { while (Items.Count <= i) Items.Add(_t.NewRow()); return Items[i]; } }
        public void Insert(int index, int count)
        {
            while (Items.Count < index) Items.Add(_t.NewRow());
            for (int k = 0; k < count; k++) Items.Insert(index, _t.NewRow());
            foreach (var g in _t.RowGroups.Items) if (g.Start >= index) g.Start += count;
        }
    }

    public class TableColCollection
    {
        private readonly RenderTable _t;
        internal readonly List<TableCol> Items = new List<TableCol>();
        internal TableColCollection(RenderTable t) { _t = t; }
        public int Count => Items.Count;
        public TableCol this[int i] { get { while (Items.Count <= i) Items.Add(new TableCol(() => _t.Style)); return Items[i]; } }
    }

    public class TableCellCollection
    {
        private readonly RenderTable _t;
        internal TableCellCollection(RenderTable t) { _t = t; }
        public TableCell this[int row, int col]
        {
            get
            {
                var r = _t.Rows[row]; _ = _t.Cols[col];
                if (!r.Cells.TryGetValue(col, out var c)) r.Cells[col] = c = new TableCell(() => _t.CellParent(row, col));
                return c;
            }
        }
    }

    public class RenderTable : RenderObject
    {
        public RenderTable()
        {
            Rows = new TableRowCollection(this); Cols = new TableColCollection(this);
            Cells = new TableCellCollection(this); RowGroups = new TableGroupCollection(this); ColGroups = new TableGroupCollection(this);
        }
        public TableRowCollection Rows { get; }
        public TableColCollection Cols { get; }
        public TableCellCollection Cells { get; }
        public TableGroupCollection RowGroups { get; }
        public TableGroupCollection ColGroups { get; }
        internal TableRow NewRow() => new TableRow(() => Style);

        // A cell's Style reads the table's for what it leaves unset; the layout goes through rows,
        // columns and groups first (C1PrintDocument.Effective).
        internal Style CellParent(int row, int col) => Style;
    }

    // ---- pages
    public class C1PageSettings
    {
        public C1PageSettings() { }
        public C1PageSettings(PaperKind paperKind, bool landscape, Unit leftMargin, Unit topMargin, Unit rightMargin, Unit bottomMargin)
        { PaperKind = paperKind; Landscape = landscape; LeftMargin = leftMargin; TopMargin = topMargin; RightMargin = rightMargin; BottomMargin = bottomMargin; }
        public PaperKind PaperKind { get; set; } = PaperKind.A4;
        public bool Landscape { get; set; }
        public Unit LeftMargin { get; set; } = 1.0;
        public Unit TopMargin { get; set; } = 1.0;
        public Unit RightMargin { get; set; } = 1.0;
        public Unit BottomMargin { get; set; } = 1.0;
        internal SizeF SizeInPoints
        {
            get
            {
                SizeF s;
                switch (PaperKind)
                {
                    case PaperKind.A3: s = new SizeF(842, 1191); break;
                    case PaperKind.A5: s = new SizeF(420, 595); break;
                    case PaperKind.Letter: s = new SizeF(612, 792); break;
                    case PaperKind.Legal: s = new SizeF(612, 1008); break;
                    default: s = new SizeF(595, 842); break;
                }
                return Landscape ? new SizeF(s.Height, s.Width) : s;
            }
        }
    }

    public class PageLayout
    {
        public RenderObject PageHeader { get; set; }
        public RenderObject PageFooter { get; set; }
        public C1PageSettings PageSettings { get; set; } = new C1PageSettings();
    }

    public class PageLayouts
    {
        /// <summary>
        /// Only one page layout exists, and every page uses it. The library's PageLayouts also
        /// holds separate layouts for the first page and for even and odd pages, and this stub has
        /// no such layouts to choose from.
        /// </summary>
        public PageLayout Default { get; } = new PageLayout();
    }

    public class C1Page
    {
        internal readonly List<DrawOp> Ops = new List<DrawOp>();
        // The text drawn on the page, in drawing order, one piece a line.
        public string Text => string.Join("\n", Ops.Where(o => o.Text != null).Select(o => o.Text));
    }

    public class PageCollection : IEnumerable<C1Page>
    {
        private readonly List<C1Page> _pages;
        internal PageCollection(List<C1Page> pages) { _pages = pages; }
        public int Count => _pages.Count;
        public C1Page this[int i] => _pages[i];
        public IEnumerator<C1Page> GetEnumerator() => _pages.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => _pages.GetEnumerator();
    }

    internal class DrawOp
    {
        public string Text; public Font Font; public RectangleF Rect; public AlignHorzEnum Align;
        public Pen Line; public PointF P1, P2;
    }

    [ToolboxItem(true)]
    public class C1PrintDocument : Component
    {
        public C1PrintDocument()
        {
            Body = new RenderArea();
            PrintDocument.BeginPrint += (s, e) => { _printed = Layout(); _next = 0; };
            PrintDocument.QueryPageSettings += (s, e) => e.PageSettings.Landscape = PageLayout.PageSettings.Landscape;
            PrintDocument.PrintPage += (s, e) =>
            {
                if (_printed.Count > 0) Draw(e.Graphics, _printed[_next], !PrintDocument.PrintController.IsPreview);
                _next++;
                e.HasMorePages = _next < _printed.Count;
            };
        }
        private List<C1Page> _printed = new List<C1Page>();
        private int _next;
        internal readonly PrintDocument PrintDocument = new PrintDocument();

        public RenderArea Body { get; private set; }
        public PageLayouts PageLayouts { get; } = new PageLayouts();
        public PageLayout PageLayout => PageLayouts.Default;
        // The pages as the document now lays out.
        public PageCollection Pages => new PageCollection(Layout());
        public event EventHandler DocumentChanged;

        public void Clear() { Body = new RenderArea(); Changed(); }
        /// <summary>
        /// Generate only resets the printer's paper from PageSettings and raises DocumentChanged.
        /// Pages are laid out anew on each read of Pages and at the start of each print job. The
        /// library's Generate builds the document's pages itself.
        /// </summary>
        public void Generate() => Changed();
        /// <summary>
        /// Reflow is the same call as Generate here: nothing is cached, so there is no stored
        /// layout to redo.
        /// </summary>
        public void Reflow() => Changed();
        internal void Changed()
        {
            var ps = PageLayout.PageSettings;
            var size = ps.SizeInPoints;
            PrintDocument.DefaultPageSettings.Landscape = ps.Landscape;
            // the paper is given upright; Landscape turns it
            var w = (int)Math.Round(Math.Min(size.Width, size.Height) * 100 / 72);
            var h = (int)Math.Round(Math.Max(size.Width, size.Height) * 100 / 72);
            PrintDocument.DefaultPageSettings.PaperSize = new PaperSize(ps.PaperKind.ToString(), w, h);
            DocumentChanged?.Invoke(this, EventArgs.Empty);
        }

        internal static void Draw(Graphics g, C1Page page, bool printer)
        {
            // drawn in device pixels: Mono's graphics mis-place text in point units; its printer graphics
            // count text in points whatever the page unit, so there the page is drawn in points scaled
            // to the 1/96 inch of the preview's pixels (anew on each page: one graphics serves them all)
            g.PageUnit = printer ? GraphicsUnit.Point : GraphicsUnit.Pixel;
            if (printer) { g.ResetTransform(); g.ScaleTransform(0.75f, 0.75f); }
            float kx = printer ? 96 / 72f : g.DpiX / 72f, ky = printer ? 96 / 72f : g.DpiY / 72f;
            foreach (var op in page.Ops)
            {
                if (op.Line != null)
                {
                    using (var pen = new Pen(op.Line.Color, Math.Max(1, op.Line.Width * kx)))
                        g.DrawLine(pen, op.P1.X * kx, op.P1.Y * ky, op.P2.X * kx, op.P2.Y * ky);
                    continue;
                }
                using (var sf = new StringFormat { Alignment = op.Align == AlignHorzEnum.Center ? StringAlignment.Center : op.Align == AlignHorzEnum.Right ? StringAlignment.Far : StringAlignment.Near, Trimming = StringTrimming.None })
                    g.DrawString(op.Text, op.Font, Brushes.Black, new RectangleF(op.Rect.X * kx, op.Rect.Y * ky, op.Rect.Width * kx, op.Rect.Height * ky + 1), sf);
            }
        }

        // ---- layout, in points
        private Graphics _measure;
        private List<C1Page> _pages;
        private C1Page _page;
        private float _y, _left, _width, _top, _bottom;

        private List<C1Page> Layout()
        {
            var ps = PageLayout.PageSettings;
            var size = ps.SizeInPoints;
            _left = (float)Offsets.P(ps.LeftMargin);
            _width = size.Width - _left - (float)Offsets.P(ps.RightMargin);
            float pageTop = (float)Offsets.P(ps.TopMargin), pageBottom = size.Height - (float)Offsets.P(ps.BottomMargin);
            using (var bmp = new Bitmap(1, 1))
            using (_measure = Graphics.FromImage(bmp))
            {
                _measure.PageUnit = GraphicsUnit.Pixel;
                float headerH = Height(PageLayout.PageHeader), footerH = Height(PageLayout.PageFooter);
                _top = pageTop + headerH; _bottom = pageBottom - footerH;
                _pages = new List<C1Page>();
                NewPage();
                foreach (var ro in Body.Children) Place(ro, _left, _width);
                for (int i = 0; i < _pages.Count; i++)
                {
                    _page = _pages[i];
                    var body = _page.Ops.ToList(); _page.Ops.Clear();
                    _y = pageTop; if (PageLayout.PageHeader != null) Place(PageLayout.PageHeader, _left, _width, false);
                    _page.Ops.AddRange(body);
                    _y = pageBottom - footerH; if (PageLayout.PageFooter != null) Place(PageLayout.PageFooter, _left, _width, false);
                    foreach (var op in _page.Ops.Where(o => o.Text != null))
                        op.Text = Regex.Replace(Regex.Replace(op.Text, @"\[PageNo\]", (i + 1).ToString(), RegexOptions.IgnoreCase), @"\[PageCount\]", _pages.Count.ToString(), RegexOptions.IgnoreCase);
                }
            }
            _measure = null;
            return _pages;
        }

        private void NewPage() { _page = new C1Page(); _pages.Add(_page); _y = _top; }

        private static string Lines(string s) => (s ?? "").Replace("\r\n", "\n").Replace('\r', '\n');

        private float TextHeight(string text, Font font, float width)
        {
            if (string.IsNullOrEmpty(text)) return 0;
            // a text ending in line breaks keeps the empty lines they make
            var t = text.EndsWith("\n") ? text + " " : text;
            float k = _measure.DpiY / 72f;
            return _measure.MeasureString(t, font, new SizeF(Math.Max(width, 1) * k, 100000)).Height / k;
        }

        private float Height(RenderObject ro)
        {
            if (ro == null) return 0;
            var st = ro.Style;
            float h = (float)(Offsets.P(st.Spacing.Top) + Offsets.P(st.Spacing.Bottom));
            if (ro.LayoutText != null) h += TextHeight(Lines(ro.LayoutText), st.Font, _width);
            return h;
        }

        private void Place(RenderObject ro, float x, float width, bool breakPages = true)
        {
            var st = ro.Style;
            _y += (float)Offsets.P(st.Spacing.Top);
            if (ro is RenderTable t) { PlaceTable(t, x, width); _y += (float)Offsets.P(st.Spacing.Bottom); return; }
            if (!ro.Width.IsAuto) width = Math.Min(width, (float)ro.Width.Points);
            float top = _y;
            string text = ro.LayoutText;
            if (text != null)
            {
                var w = width;
                // a text runs on to the next page line by line
                foreach (var line in Lines(text).Split('\n'))
                {
                    var h = TextHeight(line.Length == 0 ? " " : line, st.Font, w);
                    if (breakPages && _y + h > _bottom && _y > _top) { NewPage(); top = _y; }
                    if (line.Length > 0) _page.Ops.Add(new DrawOp { Text = line, Font = st.Font, Align = st.TextAlignHorz, Rect = new RectangleF(x, _y, w, h) });
                    _y += h;
                }
            }
            foreach (var c in ro.Children) Place(c, x, width, breakPages);
            Border(st.Borders, x, top, x + width, _y);
            _y += (float)Offsets.P(st.Spacing.Bottom);
        }

        private void Line(LineDef ld, float x1, float y1, float x2, float y2)
        {
            if (ld != null) _page.Ops.Add(new DrawOp { Line = ld.Pen(), P1 = new PointF(x1, y1), P2 = new PointF(x2, y2) });
        }
        private void Border(Borders b, float l, float t, float r, float btm)
        {
            Line(b.Left, l, t, l, btm); Line(b.Right, r, t, r, btm); Line(b.Top, l, t, r, t); Line(b.Bottom, l, btm, r, btm);
        }

        private const float CellPad = 2;

        private void PlaceTable(RenderTable t, float x, float avail)
        {
            int ncols = Math.Max(t.Cols.Count, t.Rows.Items.Select(r => r.Cells.Keys.DefaultIfEmpty(-1).Max() + 1).DefaultIfEmpty(0).Max());
            float tableW = t.Width.IsAuto ? avail : (float)t.Width.Points;
            var widths = new float[ncols];
            int autos = 0; float fixedSum = 0;
            for (int c = 0; c < ncols; c++)
            {
                var u = c < t.Cols.Count ? t.Cols.Items[c].Width : Unit.Auto;
                if (u.IsAuto) autos++; else { widths[c] = (float)u.Points; fixedSum += widths[c]; }
            }
            for (int c = 0; c < ncols; c++)
                if (c >= t.Cols.Count || t.Cols.Items[c].Width.IsAuto) widths[c] = Math.Max(0, (tableW - fixedSum) / autos);
            var xs = new float[ncols + 1]; xs[0] = x;
            for (int c = 0; c < ncols; c++) xs[c + 1] = xs[c] + widths[c];
            float right = xs[ncols];
            var lines = t.Style.GridLines;

            var heights = new float[t.Rows.Count];
            for (int r = 0; r < t.Rows.Count; r++)
            {
                var row = t.Rows.Items[r];
                float h = 0;
                for (int c = 0; c < ncols; c++)
                    if (widths[c] > 0 && row.Cells.TryGetValue(c, out var cell))
                        h = Math.Max(h, TextHeight(Lines(cell.Text), Effective(t, r, c).Font, widths[c] - 2 * CellPad));
                if (h == 0) h = TextHeight(" ", Effective(t, r, 0).Font, 100);
                heights[r] = Math.Max(h, row.Height.IsAuto ? 0 : (float)row.Height.Points);
            }
            var headerRows = Enumerable.Range(0, t.Rows.Count).Where(r => t.RowGroups.Items.Any(g => g.PageHeader && g.Holds(r))).ToList();

            float segTop = _y;
            Action closeSegment = () =>
            {
                Line(lines.Left, x, segTop, x, _y); Line(lines.Right, right, segTop, right, _y);
                Line(lines.Top, x, segTop, right, segTop); Line(lines.Bottom, x, _y, right, _y);
            };
            bool first = true;
            for (int r = 0; r < t.Rows.Count; r++)
            {
                if (!first && _y + heights[r] > _bottom && _y > _top)
                {
                    closeSegment(); NewPage(); segTop = _y;
                    if (!headerRows.Contains(r)) foreach (var hr in headerRows.Where(hr => hr < r)) PlaceRow(t, hr, xs, widths, heights[hr], segTop, false);
                }
                PlaceRow(t, r, xs, widths, heights[r], segTop, !first);
                first = false;
            }
            closeSegment();
        }

        private void PlaceRow(RenderTable t, int r, float[] xs, float[] widths, float h, float segTop, bool lineAbove)
        {
            var row = t.Rows.Items[r];
            var lines = t.Style.GridLines;
            if (_y > segTop) Line(lines.Horz, xs[0], _y, xs[xs.Length - 1], _y);
            for (int c = 0; c < widths.Length; c++)
            {
                if (widths[c] <= 0) continue;
                if (c > 0 && xs[c] > xs[0]) Line(lines.Vert, xs[c], _y, xs[c], _y + h);
                if (!row.Cells.TryGetValue(c, out var cell)) continue;
                var st = Effective(t, r, c);
                if (cell.Text.Length > 0)
                    _page.Ops.Add(new DrawOp { Text = Lines(cell.Text), Font = st.Font, Align = st.TextAlignHorz, Rect = new RectangleF(xs[c] + CellPad, _y, widths[c] - 2 * CellPad, h) });
                var gl = cell.Style.GridLines;
                Line(gl.Left, xs[c], _y, xs[c], _y + h); Line(gl.Right, xs[c + 1], _y, xs[c + 1], _y + h);
                Line(gl.Top, xs[c], _y, xs[c + 1], _y); Line(gl.Bottom, xs[c], _y + h, xs[c + 1], _y + h);
            }
            _y += h;
        }

        // The style a cell shows: its own settings, then its row's, the row groups', its column's, the
        // column groups' (the group defined last first), then the table's.
        private static Style Effective(RenderTable t, int r, int c)
        {
            var chain = new List<Style>();
            var row = t.Rows.Items[r];
            if (row.Cells.TryGetValue(c, out var cell)) chain.Add(cell.Style);
            chain.Add(row.Style);
            chain.AddRange(t.RowGroups.Items.Where(g => g.Holds(r)).Reverse().Select(g => g.Style));
            if (c < t.Cols.Count) chain.Add(t.Cols.Items[c].Style);
            chain.AddRange(t.ColGroups.Items.Where(g => g.Holds(c)).Reverse().Select(g => g.Style));
            var s = new Style();
            s.OwnFont = chain.Select(x => x.OwnFont).FirstOrDefault(v => v != null) ?? t.Style.Font;
            s.OwnAlignHorz = chain.Select(x => x.OwnAlignHorz).FirstOrDefault(v => v != null) ?? t.Style.TextAlignHorz;
            return s;
        }
    }
}

namespace C1.Win.C1Preview
{
    using C1.C1Preview;

    [Flags]
    public enum C1PreviewActionFlags : long
    {
        None = 0, FileOpen = 1, FileSave = 2, PageSetup = 4, Print = 8, Reflow = 16, GoFirst = 32, GoPrev = 64, GoNext = 128,
        GoLast = 256, GoPage = 512, ZoomIn = 1024, ZoomOut = 2048, ZoomFactor = 4096, Find = 8192, All = 0x7FFFFFFF
    }
    [Flags]
    public enum ShowRulersFlags { None = 0, Horizontal = 1, Vertical = 2, Both = 3 }
    public enum ZoomModeEnum { Custom, ActualSize, PageWidth, WholePage, TwoPages, FourPages }

    // The export formats the designers list; the option forms are named by string only. The preview's
    // Save button exports to PDF.
    public class ExporterOptions
    {
        public ExporterOptions(string providerName, string optionsFormTypeName, bool showOptions, bool openDocument, bool enabled)
        { ProviderName = providerName; OptionsFormTypeName = optionsFormTypeName; ShowOptions = showOptions; OpenDocument = openDocument; Enabled = enabled; }
        public string ProviderName { get; }
        public string OptionsFormTypeName { get; }
        public bool ShowOptions { get; set; }
        public bool OpenDocument { get; set; }
        public bool Enabled { get; set; }
    }

    public class ExportOptionsCollection
    {
        public ExporterOptions[] Content { get; set; } = new ExporterOptions[0];
    }

    // The page view: a PrintPreviewControl showing the pages of its C1PrintDocument.
    public class C1PreviewPane : PrintPreviewControl, ISupportInitialize
    {
        private C1PrintDocument _doc;
        // the zoom starts at 1 (Mono's starts at 0, which ZoomMode Custom would show as a 0 x 0 page)
        public C1PreviewPane() { Zoom = 1; AutoZoom = true; Columns = 1; Rows = 1; }
        public new C1PrintDocument Document
        {
            get => _doc;
            set
            {
                if (_doc != null) _doc.DocumentChanged -= Refresh;
                _doc = value;
                if (_doc != null) { _doc.DocumentChanged += Refresh; _doc.Changed(); }
                base.Document = _doc?.PrintDocument;
            }
        }
        private void Refresh(object s, EventArgs e) { if (base.Document != null) InvalidatePreview(); }
        public bool IntegrateExternalTools { get; set; }
        /// <summary>
        /// ShowRulers and IntegrateExternalTools are only stored, and no ruler is drawn whatever
        /// the flags say, whereas the library's pane draws horizontal and vertical rulers as these
        /// flags ask.
        /// </summary>
        public ShowRulersFlags ShowRulers { get; set; }
        public ToolTip ToolTip { get; } = new ToolTip();
        public ExportOptionsCollection ExportOptions { get; } = new ExportOptionsCollection();
        private ZoomModeEnum _zoomMode = ZoomModeEnum.WholePage;
        /// <summary>
        /// Every mode other than Custom only switches AutoZoom on, and Rows and Columns stay at 1.
        /// So TwoPages and FourPages still show a single fitted page, and ActualSize and PageWidth
        /// show the same fitted page as WholePage, unlike the library, which lays out two or four
        /// pages or scales to those sizes.
        /// </summary>
        public ZoomModeEnum ZoomMode { get => _zoomMode; set { _zoomMode = value; AutoZoom = value != ZoomModeEnum.Custom; } }
        public double ZoomFactor { get => Zoom; set { ZoomMode = ZoomModeEnum.Custom; Zoom = value; } }
        public int PageCount => _doc?.Pages.Count ?? 0;
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class PreviewOutlineView : TreeView { }
    public class PreviewThumbnailView : ListView
    {
        public Size ThumbnailSize { get; set; } = new Size(96, 96);
        public bool UseImageAsThumbnail { get; set; }
    }
    public class PreviewTextSearchPanel : Panel { }

    public class FileToolBar
    {
        public ToolStripButton Save { get; } = new ToolStripButton("Export");
        public ToolStripButton Print { get; } = new ToolStripButton("Drucken");
        public ToolStripButton PageSetup { get; } = new ToolStripButton("Seite einrichten");
    }
    public class NavigationToolBar
    {
        public ToolStripButton MovePrev { get; } = new ToolStripButton("<");
        public ToolStripButton MoveNext { get; } = new ToolStripButton(">");
        public ToolStripLabel PageNo { get; } = new ToolStripLabel();
    }
    public class TextToolBar
    {
        public ToolStripButton Find { get; } = new ToolStripButton("Suchen");
        public ToolStripButton SelectText { get; } = new ToolStripButton("Text");
    }
    public class ZoomToolBar
    {
        public ToolStripSplitButton ZoomTool { get; } = new ToolStripSplitButton("Zoom");
        public ToolStripMenuItem ZoomInTool { get; } = new ToolStripMenuItem("Vergrößern");
        public ToolStripMenuItem ZoomOutTool { get; } = new ToolStripMenuItem("Verkleinern");
    }
    public class PreviewToolBars
    {
        public FileToolBar File { get; } = new FileToolBar();
        public NavigationToolBar Navigation { get; } = new NavigationToolBar();
        public TextToolBar Text { get; } = new TextToolBar();
        public ZoomToolBar Zoom { get; } = new ZoomToolBar();
    }

    // The preview window: tool bar over the page view; print prints on a chosen printer, Export writes
    // the pages to a PDF file, zoom and the arrows move through the pages.
    public class C1PrintPreviewControl : UserControl
    {
        private readonly ToolStrip _strip = new ToolStrip();
        private readonly Panel _nav = new Panel { Dock = DockStyle.Left, Width = 165, Visible = false };
        private readonly StatusStrip _status = new StatusStrip();

        public C1PrintPreviewControl()
        {
            PreviewPane.Dock = DockStyle.Fill;
            // The outline tree and the thumbnail list are never filled from the document and stay
            // empty even when NavigationPanelVisible shows them, while the library's navigation
            // panel lists the document outline and page thumbnails.
            _nav.Controls.Add(PreviewOutlineView); _nav.Controls.Add(PreviewThumbnailView);
            var f = ToolBars.File; var n = ToolBars.Navigation; var z = ToolBars.Zoom;
            _strip.Items.AddRange(new ToolStripItem[] { f.Print, f.PageSetup, f.Save, new ToolStripSeparator(), n.MovePrev, n.PageNo, n.MoveNext, new ToolStripSeparator(), z.ZoomTool, ToolBars.Text.Find, ToolBars.Text.SelectText });
            // Find and SelectText are hidden and have no click handlers, and the search panel is
            // an empty Panel, so this preview offers no text search or selection as the library's
            // does.
            ToolBars.Text.Find.Visible = false; ToolBars.Text.SelectText.Visible = false;
            f.Print.Click += (s, e) => Print();
            // PageSetupDialog edits the PrintDocument's settings only; layout reads
            // PageLayout.PageSettings, so a paper or margin chosen here does not change the pages
            // shown or exported, whereas the library applies the page setup to its document.
            f.PageSetup.Click += (s, e) => { using (var d = new PageSetupDialog { Document = PreviewPane.Document?.PrintDocument }) if (d.Document != null) d.ShowDialog(this); };
            f.Save.Click += (s, e) => Export();
            n.MovePrev.Click += (s, e) => Go(-1);
            n.MoveNext.Click += (s, e) => Go(+1);
            z.ZoomTool.ButtonClick += (s, e) => Zoom(1.25);
            z.ZoomInTool.Click += (s, e) => Zoom(1.25);
            z.ZoomOutTool.Click += (s, e) => Zoom(0.8);
            Controls.Add(PreviewPane); Controls.Add(PreviewTextSearchPanel); Controls.Add(_nav); Controls.Add(_strip); Controls.Add(_status);
            PreviewTextSearchPanel.Visible = false;
            PreviewPane.StartPageChanged += (s, e) => ShowPageNo();
        }

        public PreviewToolBars ToolBars { get; } = new PreviewToolBars();
        public C1PreviewPane PreviewPane { get; } = new C1PreviewPane();
        public PreviewOutlineView PreviewOutlineView { get; } = new PreviewOutlineView { Dock = DockStyle.Fill };
        public PreviewThumbnailView PreviewThumbnailView { get; } = new PreviewThumbnailView { Dock = DockStyle.Fill, Visible = false };
        public PreviewTextSearchPanel PreviewTextSearchPanel { get; } = new PreviewTextSearchPanel();
        /// <summary>
        /// The flags are stored but read nowhere, so every tool bar button stays shown and active
        /// whatever actions are listed, whereas the library enables only the preview actions these
        /// flags name.
        /// </summary>
        public C1PreviewActionFlags AvailablePreviewActions { get; set; } = C1PreviewActionFlags.All;
        public bool NavigationPanelVisible { get => _nav.Visible; set => _nav.Visible = value; }
        public bool StatusBarVisible { get => _status.Visible; set => _status.Visible = value; }
        public C1PrintDocument Document { get => PreviewPane.Document; set { PreviewPane.Document = value; ShowPageNo(); } }

        private void ShowPageNo()
        {
            var count = PreviewPane.PageCount;
            ToolBars.Navigation.PageNo.Text = count == 0 ? "" : (PreviewPane.StartPage + 1) + " / " + count;
        }
        private void Go(int step)
        {
            PreviewPane.StartPage = Math.Max(0, Math.Min(PreviewPane.PageCount - 1, PreviewPane.StartPage + step));
            ShowPageNo();
        }
        private void Zoom(double factor) => PreviewPane.ZoomFactor = PreviewPane.Zoom * factor;

        // through a standard print controller: the page view leaves its own preview controller in the
        // document, which would print into it and drop the pages shown
        private void Print()
        {
            var doc = PreviewPane.Document; if (doc == null) return;
            using (var d = new PrintDialog { Document = doc.PrintDocument, UseEXDialog = true })
                if (d.ShowDialog(this) == DialogResult.OK) { doc.PrintDocument.PrintController = new StandardPrintController(); doc.PrintDocument.Print(); }
        }

        private void Export()
        {
            var doc = PreviewPane.Document; if (doc == null) return;
            using (var d = new SaveFileDialog { Filter = "PDF (*.pdf)|*.pdf", DefaultExt = "pdf" })
            {
                if (d.ShowDialog(this) != DialogResult.OK) return;
                var ps = doc.PageLayout.PageSettings;
                // The PDF is built from the same DrawOps that the screen draws, in points, so
                // fonts stay as system fonts and nothing beyond text and lines is written. The
                // ExportOptions list plays no part, and the library's other export formats are not
                // offered.
                var pdf = new C1.C1Pdf.C1PdfDocument(ps.PaperKind, ps.Landscape);
                bool first = true;
                foreach (var page in doc.Pages)
                {
                    if (!first) pdf.NewPage();
                    first = false;
                    foreach (var op in page.Ops)
                    {
                        if (op.Line != null) { pdf.DrawLine(op.Line, op.P1.X, op.P1.Y, op.P2.X, op.P2.Y); continue; }
                        using (var sf = new StringFormat { Alignment = op.Align == AlignHorzEnum.Center ? StringAlignment.Center : op.Align == AlignHorzEnum.Right ? StringAlignment.Far : StringAlignment.Near })
                            pdf.DrawString(op.Text, op.Font, Brushes.Black, op.Rect, sf);
                    }
                }
                pdf.Save(d.FileName);
            }
        }
    }
}
