// Stand-in for the ComponentOne grid (C1.Win.C1FlexGrid), written from the parts' callers: a real,
// visible and editable grid that holds its cells, styles, ranges and merging, sorts, saves and loads
// its content (text, .xls through NPOI, an own binary and XML format) and prints through
// System.Drawing.Printing with a preview dialog.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public enum FileFormatEnum { TextComma = 0, TextTab = 1, Excel = 2, TextCustom = 3, Binary = 4, CustomBinary = 5, Xml = 6 }

    [Flags]
    public enum FileFlags { None = 0, IncludeFixedCells = 1, VisibleOnly = 2, SelectedRowsOnly = 4, AsDisplayed = 8, SaveMergedRanges = 16, LoadMergedRanges = 32, ExportTemplate = 64, NoFreezing = 128, IncludeMergedRanges = 48, VisualStyles = 256 }

    [Flags]
    public enum PrintGridFlags { None = 0, ActualSize = 0, FitToPageWidth = 1, FitToPage = 2, ShowPageSetupDialog = 4, ShowPrintDialog = 8, ShowPreviewDialog = 16, ExtendLastCol = 32 }

    [Flags]
    public enum ClearFlags { Content = 1, Style = 2, UserData = 4, All = 7 }

    [Flags]
    public enum SortFlags { None = 0, Ascending = 1, Descending = 2, AsDisplayed = 4, IgnoreCase = 8, UseColSort = 16 }

    public enum TextAlignEnum { LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom, RightTop, RightCenter, RightBottom, GeneralTop, GeneralCenter, GeneralBottom }
    public enum ImageAlignEnum { LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom, RightTop, RightCenter, RightBottom, Scale, Stretch, Tile, Hide }
    public enum AllowSortingEnum { None, SingleColumn, MultiColumn, Custom }
    public enum AllowResizingEnum { None, Columns, Rows, Both, ColumnsUniform, RowsUniform, BothUniform }
    public enum AllowMergingEnum { None, Free, RestrictRows, RestrictCols, RestrictAll, FixedOnly, Spill, Nodes, Custom }
    public enum AllowDraggingEnum { None, Columns, Rows, Both }
    public enum AllowFreezingEnum { None, Columns, Rows, Both }
    public enum KeyActionEnum { None, MoveDown, MoveAcross, CycleOutside, MoveAcrossOut, MoveDownWrap }
    public enum HighLightEnum { Never, Always, WithFocus }
    public enum FocusRectEnum { None, Light, Heavy, Solid, Raised, Inset }
    public enum SelectionModeEnum { Default, Cell, CellRange, Row, RowRange, Column, ColumnRange, ListBox, MultiRange }
    public enum BorderStyleEnum { None, Flat, Double, Raised, Inset, Groove, Fillet, Dotted, XPThemes, Light3D }
    public enum BorderDirEnum { Horizontal, Vertical, Both }
    public enum DrawModeEnum { Normal, OwnerDraw }
    public enum CheckEnum { None, Checked, Unchecked, TSChecked, TSUnchecked, TSGrayed }
    public enum AutoSearchEnum { None, FromTop, FromCursor }
    public enum SubtotalPositionEnum { AboveData, BelowData }
    public enum AggregateEnum { None, Clear, Sum, Percent, Count, Average, Max, Min, Std, Var, StdPop, VarPop }
    public enum VisualStyle { Custom, System, Office2007Blue, Office2007Silver, Office2007Black, Office2010Blue, Office2010Silver, Office2010Black }
    public enum GlyphEnum { Ascending, Descending, Checked, Unchecked, Grayed, Collapsed, Expanded, ErrorInfo }
    public enum CellStyleEnum { Normal, Alternate, Fixed, Highlight, Focus, Editor, Search, Frozen, NewRow, EmptyArea, SelectedColumnHeader, SelectedRowHeader, GrandTotal, Subtotal0, Subtotal1, Subtotal2, Subtotal3, Subtotal4, Subtotal5 }
    public enum ShowButtonsEnum { WithFocus, Always, WhenEditing }
    public enum DisplayEnum { TextOnly, ImageOnly, ImageAndText, None, Overlay, Stack }
    public enum TextEffectEnum { Flat, Raised, Inset }

    // ------------------------------------------------------------------ styles

    public class Border
    {
        internal CellStyle Owner;
        private BorderStyleEnum? _style; private Color? _color; private int? _width; private BorderDirEnum? _dir;
        internal Border Base => Owner?.BaseStyle?.Border;
        public BorderStyleEnum Style { get => _style ?? Base?.Style ?? BorderStyleEnum.Flat; set => _style = value; }
        public Color Color { get => _color ?? Base?.Color ?? SystemColors.ControlDark; set => _color = value; }
        public int Width { get => _width ?? Base?.Width ?? 1; set => _width = value; }
        public BorderDirEnum Direction { get => _dir ?? Base?.Direction ?? BorderDirEnum.Both; set => _dir = value; }
        internal void CopyFrom(Border b) { _style = b._style; _color = b._color; _width = b._width; _dir = b._dir; }
    }

    public class CellStyle
    {
        internal CellStyleCollection Collection;
        internal CellStyle BaseStyle;
        private string _name;
        private Color? _back, _fore; private Font _font; private string _format; private Type _dataType; private TextAlignEnum? _align;
        private bool? _wrap; private string _combo; private string _mask; private ImageAlignEnum? _imgAlign; private DisplayEnum? _display;
        private System.Windows.Forms.Padding? _margins; private TextEffectEnum? _effect; private StringTrimming? _trim; private IDictionary _dataMap;
        private Image _bgImage; private object _userData;

        public CellStyle() { Border = new Border { Owner = this }; }
        internal CellStyle(string name, CellStyle baseStyle) : this() { _name = name; BaseStyle = baseStyle; }

        public string Name { get => _name; set => _name = value; }
        public Border Border { get; }
        public Color BackColor { get => _back ?? BaseStyle?.BackColor ?? SystemColors.Window; set => _back = value; }
        public Color ForeColor { get => _fore ?? BaseStyle?.ForeColor ?? SystemColors.WindowText; set => _fore = value; }
        public Font Font { get => _font ?? BaseStyle?.Font ?? Collection?.Grid?.Font ?? Control.DefaultFont; set => _font = value; }
        public string Format { get => _format ?? BaseStyle?.Format ?? ""; set => _format = value; }
        public Type DataType { get => _dataType ?? BaseStyle?.DataType; set => _dataType = value; }
        public TextAlignEnum TextAlign { get => _align ?? BaseStyle?.TextAlign ?? TextAlignEnum.GeneralCenter; set => _align = value; }
        public bool WordWrap { get => _wrap ?? BaseStyle?.WordWrap ?? false; set => _wrap = value; }
        public string ComboList { get => _combo ?? BaseStyle?.ComboList ?? ""; set => _combo = value; }
        public string EditMask { get => _mask ?? BaseStyle?.EditMask ?? ""; set => _mask = value; }
        public ImageAlignEnum ImageAlign { get => _imgAlign ?? BaseStyle?.ImageAlign ?? ImageAlignEnum.LeftCenter; set => _imgAlign = value; }
        public DisplayEnum Display { get => _display ?? BaseStyle?.Display ?? DisplayEnum.ImageAndText; set => _display = value; }
        public System.Windows.Forms.Padding Margins { get => _margins ?? BaseStyle?.Margins ?? new System.Windows.Forms.Padding(1); set => _margins = value; }
        public TextEffectEnum TextEffect { get => _effect ?? BaseStyle?.TextEffect ?? TextEffectEnum.Flat; set => _effect = value; }
        public StringTrimming Trimming { get => _trim ?? BaseStyle?.Trimming ?? StringTrimming.None; set => _trim = value; }
        public IDictionary DataMap { get => _dataMap ?? BaseStyle?.DataMap; set => _dataMap = value; }
        public Image BackgroundImage { get => _bgImage ?? BaseStyle?.BackgroundImage; set => _bgImage = value; }
        public object UserData { get => _userData; set => _userData = value; }

        /// <summary>
        /// Only these settings are reset here; the border, margins, image, data map and others
        /// stay, whereas C1FlexGrid's Clear resets every element of the style.
        /// </summary>
        public void Clear() { _back = _fore = null; _font = null; _format = null; _dataType = null; _align = null; _wrap = null; _combo = null; _mask = null; }
        public void MergeWith(CellStyle s)
        {
            if (s == null) return;
            if (s._back.HasValue) _back = s._back; if (s._fore.HasValue) _fore = s._fore; if (s._font != null) _font = s._font;
            if (s._format != null) _format = s._format; if (s._dataType != null) _dataType = s._dataType; if (s._align.HasValue) _align = s._align;
            if (s._wrap.HasValue) _wrap = s._wrap; if (s._combo != null) _combo = s._combo; if (s._mask != null) _mask = s._mask;
            Border.CopyFrom(s.Border);
        }
        internal CellStyle CloneAs(string name) { var c = new CellStyle(name, BaseStyle) { Collection = Collection }; c.MergeWith(this); return c; }

        // "Key:Value;Key:Value;" (the stand-in's StyleInfo format, see CellStyleCollection.ParseString)
        public string BuildString()
        {
            var sb = new StringBuilder();
            if (_back.HasValue) sb.Append("BackColor:").Append(ColorTranslator.ToHtml(_back.Value)).Append(';');
            if (_fore.HasValue) sb.Append("ForeColor:").Append(ColorTranslator.ToHtml(_fore.Value)).Append(';');
            if (_font != null) sb.Append("Font:").Append(_font.Name).Append(',').Append(_font.SizeInPoints.ToString(CultureInfo.InvariantCulture)).Append(_font.Bold ? ",style=Bold" : "").Append(';');
            if (_format != null) sb.Append("Format:").Append(_format).Append(';');
            if (_align.HasValue) sb.Append("TextAlign:").Append(_align.Value).Append(';');
            if (_wrap.HasValue) sb.Append("WordWrap:").Append(_wrap.Value).Append(';');
            return sb.ToString();
        }

        public bool ParseString(string s)
        {
            foreach (var part in s.Split(';'))
            {
                int i = part.IndexOf(':');
                if (i < 0) continue;
                string k = part.Substring(0, i).Trim(), v = part.Substring(i + 1).Trim();
                switch (k)
                {
                    case "BackColor": _back = ParseColor(v); break;
                    case "ForeColor": _fore = ParseColor(v); break;
                    case "Font": _font = ParseFont(v); break;
                    case "Format": _format = v; break;
                    case "DataType": _dataType = ParseType(v); break;
                    case "TextAlign": _align = (TextAlignEnum)Enum.Parse(typeof(TextAlignEnum), v, true); break;
                    case "WordWrap": _wrap = bool.Parse(v); break;
                    case "ComboList": _combo = v; break;
                    case "Border":
                        var b = v.Split(',');
                        Border.Style = (BorderStyleEnum)Enum.Parse(typeof(BorderStyleEnum), b[0], true);
                        if (b.Length > 1) Border.Width = int.Parse(b[1]);
                        if (b.Length > 2) Border.Color = ParseColor(b[2]);
                        if (b.Length > 3) Border.Direction = (BorderDirEnum)Enum.Parse(typeof(BorderDirEnum), b[3], true);
                        break;
                }
            }
            return true;
        }

        internal static Color ParseColor(string v)
        {
            v = v.Trim();
            var parts = v.Split(',');
            if (parts.Length >= 3) return parts.Length == 4 ? Color.FromArgb(int.Parse(parts[0]), int.Parse(parts[1]), int.Parse(parts[2]), int.Parse(parts[3])) : Color.FromArgb(int.Parse(parts[0]), int.Parse(parts[1]), int.Parse(parts[2]));
            return ColorTranslator.FromHtml(v);
        }
        internal static Font ParseFont(string v)
        {
            var p = v.Split(',');
            float size = p.Length > 1 ? float.Parse(p[1].Replace("pt", "").Trim(), CultureInfo.InvariantCulture) : 8.25f;
            FontStyle st = FontStyle.Regular;
            if (v.IndexOf("Bold", StringComparison.OrdinalIgnoreCase) >= 0) st |= FontStyle.Bold;
            if (v.IndexOf("Italic", StringComparison.OrdinalIgnoreCase) >= 0) st |= FontStyle.Italic;
            if (v.IndexOf("Underline", StringComparison.OrdinalIgnoreCase) >= 0) st |= FontStyle.Underline;
            return new Font(p[0].Trim(), size, st);
        }
        internal static Type ParseType(string v)
        {
            v = v.Trim();
            if (!v.Contains(".")) v = "System." + v;
            return Type.GetType(v, false, true) ?? typeof(string);
        }
    }

    public class CellStyleCollection : IEnumerable
    {
        internal C1FlexGrid Grid;
        private readonly List<CellStyle> _list = new List<CellStyle>();
        internal CellStyleCollection(C1FlexGrid g)
        {
            Grid = g;
            var normal = Add("Normal");
            normal.BackColor = SystemColors.Window; normal.ForeColor = SystemColors.WindowText;
            normal.Border.Style = BorderStyleEnum.Flat; normal.Border.Color = Color.FromArgb(218, 220, 221);
            Add("Alternate", normal);
            var fx = Add("Fixed", normal); fx.BackColor = SystemColors.Control; fx.ForeColor = SystemColors.ControlText; fx.Border.Color = SystemColors.ControlDark;
            var hl = Add("Highlight", normal); hl.BackColor = SystemColors.Highlight; hl.ForeColor = SystemColors.HighlightText;
            Add("Focus", normal);
            Add("Editor", normal);
            Add("Search", hl);
            Add("Frozen", normal);
            Add("NewRow", normal);
            var ea = Add("EmptyArea", normal); ea.BackColor = SystemColors.AppWorkspace;
            Add("SelectedColumnHeader", fx); Add("SelectedRowHeader", fx);
            Add("GrandTotal", normal).BackColor = Color.Black;
            for (int i = 0; i <= 5; i++) Add("Subtotal" + i, normal);
        }
        public int Count => _list.Count;
        public CellStyle this[string name] => _list.FirstOrDefault(s => string.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase));
        public CellStyle this[int index] => _list[index];
        public CellStyle this[CellStyleEnum e] => this[e.ToString()];
        public CellStyle Normal => this["Normal"];
        public CellStyle Alternate => this["Alternate"];
        public CellStyle Fixed => this["Fixed"];
        public CellStyle Highlight => this["Highlight"];
        public CellStyle Focus => this["Focus"];
        public CellStyle Editor => this["Editor"];
        public CellStyle Frozen => this["Frozen"];
        public CellStyle NewRow => this["NewRow"];
        public CellStyle EmptyArea => this["EmptyArea"];
        public CellStyle Search => this["Search"];
        public CellStyle SelectedColumnHeader => this["SelectedColumnHeader"];
        public CellStyle SelectedRowHeader => this["SelectedRowHeader"];
        public CellStyle Add(string name) => Add(name, name == "Normal" ? null : Normal);
        public CellStyle Add(string name, CellStyle basedOn)
        {
            var s = this[name];
            if (s != null) return s;
            s = new CellStyle(name, basedOn) { Collection = this };
            _list.Add(s);
            return s;
        }
        public CellStyle Add(string name, string basedOn) => Add(name, this[basedOn] ?? Normal);
        public bool Contains(string name) => this[name] != null;
        public void Remove(string name) { var s = this[name]; if (s != null && _list.IndexOf(s) > 18) _list.Remove(s); }
        public void Remove(CellStyle s) { if (_list.IndexOf(s) > 18) _list.Remove(s); }
        public void Clear() { while (_list.Count > 19) _list.RemoveAt(_list.Count - 1); }
        public IEnumerator GetEnumerator() => _list.GetEnumerator();

        // StyleInfo: entries "Name{Key:Value;...}" separated by tabs or new lines; unknown names are added.
        public void ParseString(string s)
        {
            if (string.IsNullOrEmpty(s)) return;
            int pos = 0;
            while (pos < s.Length)
            {
                int open = s.IndexOf('{', pos);
                if (open < 0) break;
                int close = s.IndexOf('}', open);
                if (close < 0) break;
                string name = s.Substring(pos, open - pos).Trim(' ', '\t', '\r', '\n');
                if (name.Length > 0) Add(name).ParseString(s.Substring(open + 1, close - open - 1));
                pos = close + 1;
            }
        }
        public string BuildString(bool all = false) => string.Join("\t", _list.Select(x => x.Name + "{" + x.BuildString() + "}"));
    }

    // ------------------------------------------------------------------ rows and columns

    public abstract class RowCol
    {
        internal C1FlexGrid Grid;
        internal int _size = -1;
        private CellStyle _style;
        public bool Visible { get; set; } = true;
        public Type DataType { get; set; }
        public string Format { get; set; } = "";
        public TextAlignEnum TextAlign { get => _textAlign ?? TextAlignEnum.GeneralCenter; set { _textAlign = value; Grid?.Invalidate(); } }
        internal TextAlignEnum? _textAlign;
        public object UserData { get; set; }
        public bool AllowEditing { get; set; } = true;
        public bool AllowMerging { get; set; }
        public bool AllowResizing { get; set; } = true;
        public bool AllowSorting { get; set; } = true;
        public bool AllowDragging { get; set; } = true;
        public string ComboList { get; set; } = "";
        public string EditMask { get; set; } = "";
        public IDictionary DataMap { get; set; }
        public string Name { get; set; }
        public bool Selected { get; set; }
        public ImageAlignEnum ImageAlign { get; set; }
        public bool ImageAndText { get; set; } = true;
        public Hashtable ImageMap { get; set; }
        public object Tag { get; set; }
        public CellStyle Style { get => _style; set { _style = value; Grid?.Invalidate(); } }
        public CellStyle StyleNew => _style ?? (_style = new CellStyle("", Grid?.Styles.Normal) { Collection = Grid?.Styles });
        public CellStyle StyleDisplay => _style ?? Grid?.Styles.Normal;
        public CellStyle StyleFixed => Grid?.Styles.Fixed;
        /// <summary>
        /// This stub returns the grid's shared Fixed style, so changing it restyles every fixed
        /// cell; C1FlexGrid creates a fixed style of this row or column's own.
        /// </summary>
        public CellStyle StyleFixedNew => Grid?.Styles.Fixed;
        public abstract int Index { get; }
        public int SafeIndex => Index;
        public bool IsVisible => Visible;
        public void Clear(ClearFlags f) { if ((f & ClearFlags.Style) != 0) _style = null; if ((f & ClearFlags.UserData) != 0) UserData = null; }
    }

    public class Row : RowCol
    {
        internal readonly Dictionary<Column, object> Data = new Dictionary<Column, object>();
        internal readonly Dictionary<Column, CellStyle> Styles = new Dictionary<Column, CellStyle>();
        internal readonly Dictionary<Column, object> CellUser = new Dictionary<Column, object>();
        internal readonly Dictionary<Column, Image> Images = new Dictionary<Column, Image>();
        public override int Index => Grid == null ? -1 : Grid.Rows.IndexOf(this);
        public int Height { get => _size; set { _size = value; Grid?.LayoutChanged(); } }
        public int HeightDisplay { get => Visible ? (_size >= 0 ? _size : Grid?.Rows.DefaultSize ?? 18) : 0; set => Height = value; }
        public int Top => Grid == null ? 0 : Grid.RowTop(Index);
        public int Bottom => Top + HeightDisplay;
        /// <summary>
        /// Only a flag here: no outline is drawn and no node collapses, unlike C1FlexGrid's node
        /// rows.
        /// </summary>
        public bool IsNode { get; set; }
        public int DataIndex => Index - (Grid?.Rows.Fixed ?? 0);
        public object this[int col] { get => Grid[Index, col]; set => Grid[Index, col] = value; }
        public object this[string col] { get => Grid[Index, col]; set => Grid[Index, col] = value; }
        public string Caption { get => Convert.ToString(Grid?[Index, 0]); set => Grid[Index, 0] = value; }
    }

    public class Column : RowCol
    {
        public override int Index => Grid == null ? -1 : Grid.Cols.IndexOf(this);
        public int Width { get => _size; set { _size = value; Grid?.LayoutChanged(); } }
        public int WidthDisplay { get => Visible ? (_size >= 0 ? _size : Grid?.Cols.DefaultSize ?? 75) : 0; set => Width = value; }
        public int Left => Grid == null ? 0 : Grid.ColLeft(Index);
        public int Right => Left + WidthDisplay;
        public string Caption
        {
            get => Grid != null && Grid.Rows.Count > 0 ? Convert.ToString(Grid[0, Index]) : "";
            set { if (Grid != null && Grid.Rows.Count > 0) Grid[0, Index] = value; }
        }
        public SortFlags Sort { get; set; } = SortFlags.None;   // as in the grid: a column takes part in a UseColSort sort only once its Sort is set
        public object this[int row] { get => Grid[row, Index]; set => Grid[row, Index] = value; }
        public void Move(int index) => Grid.Cols.Move(Index, index);
    }

    public abstract class RowColCollection<T> : IEnumerable where T : RowCol, new()
    {
        internal C1FlexGrid Grid;
        internal readonly List<T> List = new List<T>();
        private int _fixed, _frozen;
        public int DefaultSize { get; set; }
        public int MinSize { get; set; }
        public int MaxSize { get; set; }
        public int Count
        {
            get => List.Count;
            set
            {
                if (value < 0) value = 0;
                while (List.Count < value) List.Add(new T { Grid = Grid });
                while (List.Count > value) { List[List.Count - 1].Grid = null; List.RemoveAt(List.Count - 1); }
                if (_fixed > value) _fixed = value;
                Grid?.StructureChanged();
            }
        }
        public int Fixed { get => _fixed; set { _fixed = Math.Max(0, value); if (Count < _fixed) Count = _fixed; Grid?.StructureChanged(); } }
        /// <summary>
        /// Stored only: frozen rows and columns scroll like the others in this stub, whereas
        /// C1FlexGrid keeps them in view.
        /// </summary>
        public int Frozen { get => _frozen; set { _frozen = value; Grid?.Invalidate(); } }
        public T this[int index] => List[index];
        public int IndexOf(RowCol item) => List.IndexOf((T)item);
        public T Add() { var t = new T { Grid = Grid }; List.Add(t); Grid?.StructureChanged(); return t; }
        public T Insert(int index) { var t = new T { Grid = Grid }; List.Insert(Math.Min(Math.Max(0, index), List.Count), t); Grid?.StructureChanged(); return t; }
        public void InsertRange(int index, int count) { for (int i = 0; i < count; i++) Insert(index); }
        public void Remove(int index) { List[index].Grid = null; List.RemoveAt(index); Grid?.StructureChanged(); }
        public void Remove(T item) => Remove(List.IndexOf(item));
        public void RemoveRange(int index, int count) { for (int i = 0; i < count; i++) Remove(index); }
        public void Move(int from, int to) { var t = List[from]; List.RemoveAt(from); List.Insert(to, t); Grid?.StructureChanged(); }
        public void Clear() { Count = 0; }
        public int Selected => List.Count(x => x.Selected);
        public IEnumerator GetEnumerator() => List.GetEnumerator();
    }

    public class RowCollection : RowColCollection<Row>
    {
        public Row Add(object dummy) => Add();
        public Row Insert(int index, object dummy) => Insert(index);
    }

    public class ColumnCollection : RowColCollection<Column>
    {
        public Column this[string name] => List.FirstOrDefault(c => string.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase));
        public bool Contains(string name) => this[name] != null;
        public int IndexOf(string name) { var c = this[name]; return c == null ? -1 : List.IndexOf(c); }
    }

    // ------------------------------------------------------------------ ranges

    public class CellRange
    {
        internal C1FlexGrid Grid;
        public int r1, c1, r2, c2;
        public CellRange() { }
        internal CellRange(C1FlexGrid g, int r1, int c1, int r2, int c2) { Grid = g; this.r1 = r1; this.c1 = c1; this.r2 = r2; this.c2 = c2; }
        public int TopRow => Math.Min(r1, r2);
        public int BottomRow => Math.Max(r1, r2);
        public int LeftCol => Math.Min(c1, c2);
        public int RightCol => Math.Max(c1, c2);
        public bool IsValid => Grid != null && r1 >= 0 && c1 >= 0 && r2 >= 0 && c2 >= 0 && BottomRow < Grid.Rows.Count && RightCol < Grid.Cols.Count;
        public bool IsSingleCell => r1 == r2 && c1 == c2;
        public CellRange Normalize() { int a = TopRow, b = LeftCol, c = BottomRow, d = RightCol; r1 = a; c1 = b; r2 = c; c2 = d; return this; }
        public bool Contains(int row, int col) => row >= TopRow && row <= BottomRow && col >= LeftCol && col <= RightCol;
        public bool ContainsRow(int row) => row >= TopRow && row <= BottomRow;
        public bool ContainsCol(int col) => col >= LeftCol && col <= RightCol;
        private IEnumerable<(int, int)> Cells() { for (int r = TopRow; r <= BottomRow; r++) for (int c = LeftCol; c <= RightCol; c++) yield return (r, c); }
        public object Data
        {
            get => Grid[TopRow, LeftCol];
            set { foreach (var (r, c) in Cells()) Grid[r, c] = value; }
        }
        public string DataDisplay => Grid.GetDataDisplay(TopRow, LeftCol);
        public string Clip { get => Grid.ClipOf(this); set => Grid.SetClip(this, value); }
        public CellStyle Style
        {
            get => Grid.GetCellStyle(TopRow, LeftCol);
            set { foreach (var (r, c) in Cells()) Grid.SetCellStyle(r, c, value); }
        }
        public CellStyle StyleNew
        {
            get
            {
                var s = Grid.GetCellStyle(TopRow, LeftCol);
                var n = s == null ? new CellStyle("", Grid.Styles.Normal) { Collection = Grid.Styles } : s.CloneAs("");
                foreach (var (r, c) in Cells()) Grid.SetCellStyle(r, c, n);
                return n;
            }
        }
        public CellStyle StyleDisplay => Grid.StyleOf(TopRow, LeftCol);
        public object UserData { get => Grid.GetUserData(TopRow, LeftCol); set { foreach (var (r, c) in Cells()) Grid.SetUserData(r, c, value); } }
        public Image Image { get => Grid.GetCellImage(TopRow, LeftCol); set { foreach (var (r, c) in Cells()) Grid.SetCellImage(r, c, value); } }
        public CheckEnum Checkbox { get => Grid.GetCellCheck(TopRow, LeftCol); set { foreach (var (r, c) in Cells()) Grid.SetCellCheck(r, c, value); } }
        public void Clear(ClearFlags f)
        {
            foreach (var (r, c) in Cells())
            {
                if ((f & ClearFlags.Content) != 0) Grid[r, c] = null;
                if ((f & ClearFlags.Style) != 0) Grid.SetCellStyle(r, c, (CellStyle)null);
                if ((f & ClearFlags.UserData) != 0) Grid.SetUserData(r, c, null);
            }
        }
        public void Select() => Grid.Select(this);
    }

    public class CellRangeCollection : IEnumerable
    {
        internal C1FlexGrid Grid;
        internal readonly List<CellRange> List = new List<CellRange>();
        public int Count => List.Count;
        public CellRange this[int i] => List[i];
        public int Add(CellRange rg) { List.Add(new CellRange(Grid, rg.TopRow, rg.LeftCol, rg.BottomRow, rg.RightCol)); Grid?.Invalidate(); return List.Count - 1; }
        public int Add(int r1, int c1, int r2, int c2) => Add(new CellRange(Grid, r1, c1, r2, c2));
        public int Add(int r, int c) => Add(r, c, r, c);
        public void Remove(int index) { List.RemoveAt(index); Grid?.Invalidate(); }
        public void RemoveRange(CellRange rg) { List.RemoveAll(x => x.TopRow == rg.TopRow && x.LeftCol == rg.LeftCol); Grid?.Invalidate(); }
        public void Clear() { List.Clear(); Grid?.Invalidate(); }
        public bool Contains(int r, int c) => List.Any(x => x.Contains(r, c));
        public int IndexOf(int r, int c) => List.FindIndex(x => x.Contains(r, c));
        public IEnumerator GetEnumerator() => List.GetEnumerator();
    }

    // ------------------------------------------------------------------ events

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
        public bool Cancel { get; set; }
    }
    public delegate void RowColEventHandler(object sender, RowColEventArgs e);

    public class KeyPressEditEventArgs : KeyPressEventArgs
    {
        public KeyPressEditEventArgs(int row, int col, char key) : base(key) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
    }
    public delegate void KeyPressEditEventHandler(object sender, KeyPressEditEventArgs e);

    public class KeyEditEventArgs : KeyEventArgs
    {
        public KeyEditEventArgs(int row, int col, Keys keys) : base(keys) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
    }
    public delegate void KeyEditEventHandler(object sender, KeyEditEventArgs e);

    public class ValidateEditEventArgs : RowColEventArgs
    {
        public ValidateEditEventArgs(int row, int col, CheckEnum check) : base(row, col) { Checkbox = check; }
        public CheckEnum Checkbox { get; }
    }
    public delegate void ValidateEditEventHandler(object sender, ValidateEditEventArgs e);

    public class RangeEventArgs : EventArgs
    {
        public RangeEventArgs(CellRange oldRange, CellRange newRange) { OldRange = oldRange; NewRange = newRange; }
        public CellRange OldRange { get; }
        public CellRange NewRange { get; }
        public bool Cancel { get; set; }
    }
    public delegate void RangeEventHandler(object sender, RangeEventArgs e);

    public class GridErrorEventArgs : RowColEventArgs
    {
        public GridErrorEventArgs(int row, int col, Exception ex) : base(row, col) { Exception = ex; }
        public Exception Exception { get; }
        public bool Handled { get; set; }
    }
    public delegate void GridErrorEventHandler(object sender, GridErrorEventArgs e);

    public class OwnerDrawCellEventArgs : EventArgs
    {
        public OwnerDrawCellEventArgs(Graphics g, int row, int col, Rectangle bounds, CellStyle style, string text) { Graphics = g; Row = row; Col = col; Bounds = bounds; Style = style; Text = text; }
        public Graphics Graphics { get; }
        public int Row { get; }
        public int Col { get; }
        public Rectangle Bounds { get; }
        public CellStyle Style { get; set; }
        public string Text { get; set; }
        public Image Image { get; set; }
        public bool Handled { get; set; }
        /// <summary>
        /// Draws nothing here, unlike C1FlexGrid, where it paints the cell in its default look.
        /// </summary>
        public void DrawCell() { }
    }
    public delegate void OwnerDrawCellEventHandler(object sender, OwnerDrawCellEventArgs e);

    public class SortColEventArgs : EventArgs
    {
        public SortColEventArgs(int col, SortFlags order) { Col = col; Order = order; }
        public int Col { get; }
        public SortFlags Order { get; set; }
        public bool Cancel { get; set; }
        public bool Handled { get; set; }
    }
    public delegate void SortColEventHandler(object sender, SortColEventArgs e);

    // ------------------------------------------------------------------ printing

    public class GridPrinter
    {
        internal C1FlexGrid Grid;
        private PrintDocument _doc;
        private PrintPreviewDialog _preview;
        public Font HeaderFont { get; set; } = new Font("Arial", 10, FontStyle.Bold);
        public Font FooterFont { get; set; } = new Font("Arial", 8);
        public string Header { get; set; } = "";
        public string Footer { get; set; } = "";
        public PrintDocument PrintDocument => _doc ?? (_doc = NewDocument());
        public PrintPreviewDialog PrintPreviewDialog => _preview ?? (_preview = NewPreview());
        public PageSettings DefaultPageSettings => PrintDocument.DefaultPageSettings;
        public int PageCount { get; private set; }
        public int PageNumber { get; private set; }

        private int _row, _colStart;
        private List<int[]> _colBlocks;
        private PrintDocument NewDocument()
        {
            var d = new PrintDocument();
            d.BeginPrint += (s, e) => { _row = -1; _colStart = 0; PageNumber = 0; PageCount = CountPages(Turned((PageSettings)d.DefaultPageSettings.Clone())); };
            d.QueryPageSettings += (s, e) => Turned(e.PageSettings);
            d.PrintPage += PrintPage;
            return d;
        }

        // Mono's preview draws each page upright on its paper as given: a landscape page is given as
        // turned paper (and so is the printer's, see Print).
        private static PageSettings Turned(PageSettings p)
        {
            if (p.Landscape) { p.PaperSize = new PaperSize(p.PaperSize.PaperName, p.PaperSize.Height, p.PaperSize.Width); p.Landscape = false; }
            return p;
        }

        // Mono prints a landscape document on turned paper and asks CUPS for landscape as well, which
        // turns every page after the first once more: the printer is given the turned paper, upright.
        internal static void Print(PrintDocument d)
        {
            var ps = d.DefaultPageSettings;
            d.DefaultPageSettings = Turned((PageSettings)ps.Clone());
            try { d.Print(); } finally { d.DefaultPageSettings = ps; }
        }

        // Mono's dialog only writes "do print here" for its printer button (tag 0): here it prints the
        // document, through a standard controller (the preview leaves its own in the document).
        private PrintPreviewDialog NewPreview()
        {
            var p = new PrintPreviewDialog { Document = PrintDocument, Width = 800, Height = 600 };
            foreach (var bar in p.Controls.OfType<ToolBar>())
                bar.ButtonClick += (s, e) => { if (Equals(e.Button.Tag, 0)) { p.Document.PrintController = new StandardPrintController(); Print(p.Document); } };
            return p;
        }

        private int[] PrintRows() => Enumerable.Range(Grid.Rows.Fixed, Math.Max(0, Grid.Rows.Count - Grid.Rows.Fixed)).Where(r => Grid.Rows[r].Visible).ToArray();
        private int[] FixedRows() => Enumerable.Range(0, Grid.Rows.Fixed).Where(r => Grid.Rows[r].Visible).ToArray();

        private List<int[]> ColumnBlocks(float width)
        {
            var fixedCols = Enumerable.Range(0, Grid.Cols.Fixed).Where(c => Grid.Cols[c].WidthDisplay > 0).ToList();
            float fw = fixedCols.Sum(c => Grid.Cols[c].WidthDisplay);
            var blocks = new List<int[]>();
            var cur = new List<int>(fixedCols); float w = fw;
            for (int c = Grid.Cols.Fixed; c < Grid.Cols.Count; c++)
            {
                int cw = Grid.Cols[c].WidthDisplay;
                if (cw <= 0) continue;
                if (w + cw > width && cur.Count > fixedCols.Count) { blocks.Add(cur.ToArray()); cur = new List<int>(fixedCols); w = fw; }
                cur.Add(c); w += cw;
            }
            if (cur.Count > fixedCols.Count || blocks.Count == 0) blocks.Add(cur.ToArray());
            return blocks;
        }

        private int CountPages(PageSettings ps)
        {
            var area = Area(ps);
            var blocks = ColumnBlocks(area.Width);
            int rowsPages = 1; float h = FixedRows().Sum(r => Grid.Rows[r].HeightDisplay), y = h;
            foreach (var r in PrintRows()) { float rh = Grid.Rows[r].HeightDisplay; if (y + rh > area.Height && y > h) { rowsPages++; y = h; } y += rh; }
            return rowsPages * blocks.Count;
        }

        // On this Mono the page bounds already leave the margins out.
        private RectangleF Area(PageSettings ps)
        {
            var b = ps.Bounds;
            float headerH = HeaderHeight + 4, footerH = FooterHeight + 4;
            return new RectangleF(b.Left, b.Top + headerH, b.Width, b.Height - headerH - footerH);
        }

        private void PrintPage(object sender, PrintPageEventArgs e)
        {
            var area = Area(e.PageSettings);
            if (_colBlocks == null || _row < 0) { _colBlocks = ColumnBlocks(area.Width); _row = 0; _colStart = 0; }
            PageNumber++;
            var g = e.Graphics;
            // On this Mono's printer graphics text counts in points whatever the page unit (so a text
            // in a layout rectangle, clipped to it, prints nothing): the page is drawn in points, scaled
            // to the hundredths of an inch the layout counts in (anew on each page: one graphics serves them all).
            if (!((PrintDocument)sender).PrintController.IsPreview) { g.PageUnit = GraphicsUnit.Point; g.ResetTransform(); g.ScaleTransform(0.72f, 0.72f); }
            var rows = PrintRows();
            var block = _colBlocks[_colStart];
            float y = area.Top;
            foreach (var r in FixedRows()) { Grid.DrawRowCells(g, r, block, area.Left, y, null); y += Grid.Rows[r].HeightDisplay; }
            int i = _row;
            while (i < rows.Length)
            {
                float rh = Grid.Rows[rows[i]].HeightDisplay;
                if (y + rh > area.Bottom && i > _row) break;
                Grid.DrawRowCells(g, rows[i], block, area.Left, y, null);
                y += rh; i++;
            }
            DrawHeaderFooter(g, e.PageSettings, area);
            if (_colStart + 1 < _colBlocks.Count) { _colStart++; e.HasMorePages = true; return; }
            _colStart = 0; _row = i;
            e.HasMorePages = _row < rows.Length;
            if (!e.HasMorePages) { _row = -1; _colBlocks = null; }
        }

        private string Fill(string s) => (s ?? "").Replace("{0}", PageNumber.ToString()).Replace("{1}", PageCount.ToString());

        private void DrawHeaderFooter(Graphics g, PageSettings ps, RectangleF area)
        {
            var b = ps.Bounds;
            var top = new RectangleF(b.Left, b.Top, area.Width, HeaderHeight);
            var bottom = new RectangleF(b.Left, b.Bottom - FooterHeight, area.Width, FooterHeight);
            DrawParts(g, Fill(Header), HeaderFont, top);
            DrawParts(g, Fill(Footer), FooterFont, bottom);
        }

        // Lines a header or footer takes: two, or as many as a part of it has.
        private static int Lines(string s) => Math.Max(2, (s ?? "").Replace("\r\n", "\n").Split('\t').Max(t => t.Split('\r', '\n').Length));
        private float HeaderHeight => HeaderFont.GetHeight() * Lines(Header);
        private float FooterHeight => FooterFont.GetHeight() * Lines(Footer);

        // Header and footer: "left\tcenter\tright"; a text without tabs is centred.
        private static void DrawParts(Graphics g, string text, Font f, RectangleF rc)
        {
            if (string.IsNullOrEmpty(text)) return;
            var parts = text.Split('\t');
            var aligns = parts.Length == 1 ? new[] { StringAlignment.Center } : new[] { StringAlignment.Near, StringAlignment.Center, StringAlignment.Far };
            for (int i = 0; i < parts.Length && i < 3; i++)
                using (var sf = new StringFormat { Alignment = aligns[Math.Min(i, aligns.Length - 1)], LineAlignment = StringAlignment.Center })
                    g.DrawString(parts[i], f, Brushes.Black, rc, sf);
        }
    }

    // ------------------------------------------------------------------ the grid

    [ToolboxItem(true)]
    public class C1FlexGrid : Control, ISupportInitialize
    {
        private readonly VScrollBar _vs = new VScrollBar();
        private readonly HScrollBar _hs = new HScrollBar();
        private int _row = -1, _col = -1, _rowSel = -1, _colSel = -1;
        private Control _editor;
        private int _editRow, _editCol;
        private bool _initializing, _inEvent;

        public C1FlexGrid()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw | ControlStyles.UserPaint | ControlStyles.Selectable, true);
            Styles = new CellStyleCollection(this);
            Rows = new RowCollection { Grid = this, DefaultSize = 17 };
            Cols = new ColumnCollection { Grid = this, DefaultSize = 75 };
            MergedRanges = new CellRangeCollection { Grid = this };
            PrintParameters = new GridPrinter { Grid = this };
            Rows.Count = 50; Cols.Count = 10; Rows.Fixed = 1; Cols.Fixed = 1;
            _row = 1; _col = 1; _rowSel = 1; _colSel = 1;
            BackColor = SystemColors.Window;
            _vs.Dock = DockStyle.Right; _hs.Dock = DockStyle.Bottom;
            _vs.ValueChanged += (s, e) => { FinishEditing(); Invalidate(); };
            _hs.ValueChanged += (s, e) => { FinishEditing(); Invalidate(); };
            Controls.Add(_vs); Controls.Add(_hs);
            Size = new Size(240, 150);
        }

        // ---- structure
        public RowCollection Rows { get; }
        public ColumnCollection Cols { get; }
        public CellStyleCollection Styles { get; }
        public CellRangeCollection MergedRanges { get; }
        public GridPrinter PrintParameters { get; }

        public bool AllowEditing { get; set; } = true;
        /// <summary>
        /// Both stored only: this stub shows no new-row template and the Delete key clears the
        /// current cell instead of removing rows as C1FlexGrid does.
        /// </summary>
        public bool AllowAddNew { get; set; }
        public bool AllowDelete { get; set; }
        public AllowMergingEnum AllowMerging { get; set; }
        public AllowSortingEnum AllowSorting { get; set; } = AllowSortingEnum.SingleColumn;
        /// <summary>
        /// Stored only in this stub: the mouse can neither resize nor drag rows or columns, which
        /// C1FlexGrid allows by default for columns.
        /// </summary>
        public AllowResizingEnum AllowResizing { get; set; } = AllowResizingEnum.Columns;
        public AllowDraggingEnum AllowDragging { get; set; } = AllowDraggingEnum.Columns;
        public AllowFreezingEnum AllowFreezing { get; set; }
        public KeyActionEnum KeyActionEnter { get; set; } = KeyActionEnum.MoveDown;
        public KeyActionEnum KeyActionTab { get; set; } = KeyActionEnum.None;
        public HighLightEnum HighLight { get; set; } = HighLightEnum.Always;
        public FocusRectEnum FocusRect { get; set; } = FocusRectEnum.Light;
        /// <summary>
        /// Ignored here: the selection is always the range from the cursor cell, whereas C1FlexGrid
        /// extends it to whole rows or columns in the row and column modes.
        /// </summary>
        public SelectionModeEnum SelectionMode { get; set; }
        /// <summary>
        /// Stored only: this stub never raises OwnerDrawCell, while C1FlexGrid raises it for each
        /// cell in OwnerDraw mode.
        /// </summary>
        public DrawModeEnum DrawMode { get; set; }
        public AutoSearchEnum AutoSearch { get; set; }
        public ShowButtonsEnum ShowButtons { get; set; }
        /// <summary>
        /// Stored only: cells are drawn with the styles as set, without the theme colours
        /// C1FlexGrid applies.
        /// </summary>
        public VisualStyle VisualStyle { get; set; }
        public ScrollBars ScrollBars { get => _scrollBars; set { _scrollBars = value; LayoutChanged(); } }
        private ScrollBars _scrollBars = ScrollBars.Both;
        /// <summary>
        /// Stored only: the last column keeps its width, unlike C1FlexGrid, which stretches it to
        /// the grid's edge.
        /// </summary>
        public bool ExtendLastCol { get; set; }
        public bool AutoResize { get; set; }
        /// <summary>
        /// Stored only: copy, cut and paste keys are not handled here, unlike C1FlexGrid.
        /// </summary>
        public bool AutoClipboard { get; set; }
        public bool AutoGenerateColumns { get; set; } = true;
        public bool ShowCellLabels { get; set; }
        public bool ShowErrors { get; set; }
        public bool ShowSort { get; set; } = true;
        public bool ShowCursor { get; set; }
        public bool ShowThemedHeaders { get; set; }
        public bool ShowButtonsAlways { get; set; }
        public bool ClipSeparators { get; set; }
        public string ClipSeparatorsString { get; set; } = "\t\n";
        public bool Redraw { get => _redraw; set { _redraw = value; if (value) Invalidate(); } }
        private bool _redraw = true;
        /// <summary>
        /// Hides Control.BorderStyle and is stored only: this stub draws no border around the grid.
        /// </summary>
        public new BorderStyle BorderStyle { get; set; } = BorderStyle.Fixed3D;
        /// <summary>
        /// Stored only: setting it loads no rows or columns, whereas C1FlexGrid binds to the source
        /// and fills itself from it.
        /// </summary>
        public object DataSource { get; set; }
        public string DataMember { get; set; }
        public string ComboList { get; set; } = "";
        /// <summary>
        /// The cell editor here ignores every edit mask, grid, column or style, whereas C1FlexGrid
        /// enforces it while typing.
        /// </summary>
        public string EditMask { get; set; } = "";
        public object Tree { get; set; }
        public Control Editor => _editor;
        public ComboBox ComboBoxEditor => _editor as ComboBox;
        public int SubtotalPosition { get; set; }

        public string ColumnInfo { get => BuildColumnInfo(); set => ParseColumnInfo(value); }
        public string StyleInfo { get => Styles.BuildString(); set => Styles.ParseString(value); }

        // ---- data
        public object this[int row, int col]
        {
            get => GetData(row, col);
            set => SetData(row, col, value);
        }
        public object this[int row, string col] { get => GetData(row, Cols.IndexOf(col)); set => SetData(row, Cols.IndexOf(col), value); }

        public object GetData(int row, int col)
        {
            if (row < 0 || col < 0 || row >= Rows.Count || col >= Cols.Count) throw new IndexOutOfRangeException("Invalid row or column index");
            Rows[row].Data.TryGetValue(Cols[col], out var v);
            return v;
        }
        public object GetData(int row, string col) => GetData(row, Cols.IndexOf(col));

        public bool SetData(int row, int col, object value) => SetData(row, col, value, true);
        public bool SetData(int row, string col, object value) => SetData(row, Cols.IndexOf(col), value, true);
        public bool SetData(int row, int col, object value, bool coerce)
        {
            if (row < 0 || col < 0 || row >= Rows.Count || col >= Cols.Count) throw new IndexOutOfRangeException("Invalid row or column index");
            if (value is DBNull) value = null;
            var t = coerce ? DataTypeOf(row, col) : null;
            if (t != null && value != null && value.GetType() != t)
            {
                if (value is string s && s.Length == 0 && t != typeof(string)) value = null;
                else
                {
                    try { value = ConvertTo(value, t); }
                    catch { if (!_editingCommit) { /* kept as given, as an untyped grid would */ } else return false; }
                }
            }
            var rw = Rows[row]; var cl = Cols[col];
            rw.Data.TryGetValue(cl, out var old);
            if (value == null) rw.Data.Remove(cl); else rw.Data[cl] = value;
            if (!Equals(old, value)) { Invalidate(); OnCellChanged(new RowColEventArgs(row, col)); }
            return true;
        }
        private bool _editingCommit;

        internal static object ConvertTo(object value, Type t)
        {
            if (t == typeof(string)) return Convert.ToString(value, CultureInfo.CurrentCulture);
            if (t == typeof(bool) && value is string bs) { if (bs == "") return false; if (bool.TryParse(bs, out var bb)) return bb; return Convert.ToDouble(bs, CultureInfo.CurrentCulture) != 0; }
            if (t == typeof(DateTime) && value is string ds) return DateTime.Parse(ds, CultureInfo.CurrentCulture);
            if (value is string ns && (t == typeof(double) || t == typeof(decimal) || t == typeof(float) || t == typeof(int) || t == typeof(short) || t == typeof(long)))
            {
                var nf = CultureInfo.CurrentCulture.NumberFormat;
                string clean = ns.Replace(nf.CurrencySymbol, "").Replace("%", "").Trim();
                var d = decimal.Parse(clean, NumberStyles.Any, CultureInfo.CurrentCulture);
                return Convert.ChangeType(t == typeof(int) || t == typeof(short) || t == typeof(long) ? Math.Round(d) : d, t, CultureInfo.CurrentCulture);
            }
            return Convert.ChangeType(value, t, CultureInfo.CurrentCulture);
        }

        internal Type DataTypeOf(int row, int col)
        {
            if (row < Rows.Fixed || col < Cols.Fixed) return null;
            if (Rows[row].Styles.TryGetValue(Cols[col], out var cs) && cs?.DataType != null) return cs.DataType;
            return Cols[col].DataType ?? Cols[col].Style?.DataType ?? Rows[row].DataType;
        }

        public string GetDataDisplay(int row, int col)
        {
            var v = GetData(row, col);
            if (v == null) return "";
            var map = Cols[col].DataMap;
            if (map != null && map.Contains(v)) return Convert.ToString(map[v]);
            string fmt = FormatOf(row, col);
            if (!string.IsNullOrEmpty(fmt) && v is IFormattable f)
            {
                try { return f.ToString(TranslateFormat(fmt), CultureInfo.CurrentCulture); } catch { }
            }
            if (v is DateTime dt) return dt.TimeOfDay == TimeSpan.Zero ? dt.ToString("d", CultureInfo.CurrentCulture) : dt.ToString(CultureInfo.CurrentCulture);
            if (v is bool) return "";
            return Convert.ToString(v, CultureInfo.CurrentCulture);
        }

        private static string TranslateFormat(string f)
        {
            switch (f) { case "Currency": return "C"; case "Percent": return "P"; case "Standard": return "N2"; case "Fixed": return "F2"; case "Short Date": return "d"; case "Long Date": return "D"; }
            return f;
        }

        internal string FormatOf(int row, int col)
        {
            if (Rows[row].Styles.TryGetValue(Cols[col], out var cs) && cs != null && !string.IsNullOrEmpty(cs.Format)) return cs.Format;
            if (row < Rows.Fixed) return "";
            if (!string.IsNullOrEmpty(Rows[row].Format)) return Rows[row].Format;
            if (!string.IsNullOrEmpty(Cols[col].Format)) return Cols[col].Format;
            return Cols[col].Style?.Format ?? Rows[row].Style?.Format ?? "";
        }

        // ---- cell styles, user data, images
        public CellStyle GetCellStyle(int row, int col) { Rows[row].Styles.TryGetValue(Cols[col], out var s); return s; }
        public CellStyle GetCellStyleDisplay(int row, int col) => StyleOf(row, col);
        public void SetCellStyle(int row, int col, CellStyle s) { if (s == null) Rows[row].Styles.Remove(Cols[col]); else Rows[row].Styles[Cols[col]] = s; Invalidate(); }
        public void SetCellStyle(int row, int col, string name) => SetCellStyle(row, col, Styles[name]);
        public object GetUserData(int row, int col) { Rows[row].CellUser.TryGetValue(Cols[col], out var s); return s; }
        public void SetUserData(int row, int col, object v) { if (v == null) Rows[row].CellUser.Remove(Cols[col]); else Rows[row].CellUser[Cols[col]] = v; }
        public Image GetCellImage(int row, int col) { Rows[row].Images.TryGetValue(Cols[col], out var s); return s; }
        public void SetCellImage(int row, int col, Image v) { if (v == null) Rows[row].Images.Remove(Cols[col]); else Rows[row].Images[Cols[col]] = v; Invalidate(); }
        public CheckEnum GetCellCheck(int row, int col) { var v = GetData(row, col); return v is bool b ? (b ? CheckEnum.Checked : CheckEnum.Unchecked) : CheckEnum.None; }
        /// <summary>
        /// The check state becomes the cell's Boolean data in this stub, so TSGrayed is written as
        /// false and reads back as Unchecked, whereas C1FlexGrid keeps the grayed state.
        /// </summary>
        public void SetCellCheck(int row, int col, CheckEnum v) => SetData(row, col, v == CheckEnum.Checked || v == CheckEnum.TSChecked);

        internal CellStyle StyleOf(int row, int col)
        {
            if (Rows[row].Styles.TryGetValue(Cols[col], out var s) && s != null) return s;
            if (row < Rows.Fixed || col < Cols.Fixed) return Styles.Fixed;
            return Rows[row].Style ?? Cols[col].Style ?? Styles.Normal;
        }

        internal TextAlignEnum AlignOf(int row, int col, object v)
        {
            var st = StyleOf(row, col);
            TextAlignEnum a = st.TextAlign;
            if (Rows[row].Styles.ContainsKey(Cols[col]) == false || a == TextAlignEnum.GeneralCenter)
            {
                if (Rows[row]._textAlign.HasValue) a = Rows[row]._textAlign.Value;
                else if (Cols[col]._textAlign.HasValue && row >= Rows.Fixed) a = Cols[col]._textAlign.Value;
            }
            if (a == TextAlignEnum.GeneralCenter || a == TextAlignEnum.GeneralTop || a == TextAlignEnum.GeneralBottom)
            {
                bool num = v is double || v is decimal || v is int || v is float || v is short || v is long || v is DateTime;
                return num ? TextAlignEnum.RightCenter : TextAlignEnum.LeftCenter;
            }
            return a;
        }

        public CellRange GetCellRange(int row, int col) => new CellRange(this, row, col, row, col);
        public CellRange GetCellRange(int r1, int c1, int r2, int c2) => new CellRange(this, r1, c1, r2, c2);
        public CellRange GetMergedRange(int row, int col) => GetMergedRange(row, col, true);
        public CellRange GetMergedRange(int row, int col, bool clip)
        {
            // Listed ranges are merged here whatever AllowMerging is, whereas C1FlexGrid uses
            // MergedRanges only when AllowMerging is Custom.
            foreach (CellRange m in MergedRanges) if (m.Contains(row, col)) return new CellRange(this, m.TopRow, m.LeftCol, m.BottomRow, m.RightCol);
            // Every mode but None merges equal neighbours alike here; C1FlexGrid's Spill lets text
            // run into empty neighbours and its Restrict modes limit merging by the cells before.
            if (AllowMerging != AllowMergingEnum.None)
            {
                var v = GetDataDisplay(row, col);
                if (v.Length > 0)
                {
                    int c1 = col, c2 = col, r1 = row, r2 = row;
                    if (Rows[row].AllowMerging) { while (c1 > 0 && GetDataDisplay(row, c1 - 1) == v) c1--; while (c2 < Cols.Count - 1 && GetDataDisplay(row, c2 + 1) == v) c2++; }
                    if (Cols[col].AllowMerging) { while (r1 > 0 && GetDataDisplay(r1 - 1, col) == v) r1--; while (r2 < Rows.Count - 1 && GetDataDisplay(r2 + 1, col) == v) r2++; }
                    return new CellRange(this, r1, c1, r2, c2);
                }
            }
            return new CellRange(this, row, col, row, col);
        }

        public void Clear() => Clear(ClearFlags.All);
        public void Clear(ClearFlags f) => Clear(f, 0, 0, Rows.Count - 1, Cols.Count - 1);
        public void Clear(ClearFlags f, int r1, int c1, int r2, int c2) { if (Rows.Count > 0 && Cols.Count > 0) GetCellRange(r1, c1, r2, c2).Clear(f); }
        public void Clear(ClearFlags f, CellRange rg) => rg.Clear(f);
        public void Clear(ClearFlags f, int row, int col) => Clear(f, row, col, row, col);

        // ---- selection
        public int Row { get => _row; set => Select(value, _col); }
        public int Col { get => _col; set => Select(_row, value); }
        public int RowSel { get => _rowSel; set { _rowSel = value; Invalidate(); } }
        public int ColSel { get => _colSel; set { _colSel = value; Invalidate(); } }
        public CellRange Selection => new CellRange(this, _row, _col, _rowSel, _colSel);
        public int TopRow { get => Rows.Fixed + _vs.Value; set { _vs.Value = Math.Max(0, Math.Min(_vs.Maximum, value - Rows.Fixed)); } }
        public int LeftCol { get => Cols.Fixed + _hs.Value; set { _hs.Value = Math.Max(0, Math.Min(_hs.Maximum, value - Cols.Fixed)); } }
        public int BottomRow { get { int y = FixedHeight(), r = TopRow; while (r < Rows.Count && y < ClientSize.Height) { y += Rows[r].HeightDisplay; r++; } return Math.Max(TopRow, r - 1); } }
        public int RightCol { get { int x = FixedWidth(), c = LeftCol; while (c < Cols.Count && x < ClientSize.Width) { x += Cols[c].WidthDisplay; c++; } return Math.Max(LeftCol, c - 1); } }
        public void Select(int row, int col) => Select(row, col, row, col, true);
        public void Select(int row, int col, bool show) => Select(row, col, row, col, show);
        public void Select(int r1, int c1, int r2, int c2) => Select(r1, c1, r2, c2, true);
        public void Select(CellRange rg) => Select(rg.r1, rg.c1, rg.r2, rg.c2, true);
        public void Select(CellRange rg, bool show) => Select(rg.r1, rg.c1, rg.r2, rg.c2, show);
        public void Select(int r1, int c1, int r2, int c2, bool show)
        {
            FinishEditing();
            bool changed = r1 != _row || c1 != _col;
            if (changed && _row >= 0 && _col >= 0 && _row < Rows.Count && _col < Cols.Count && !_inEvent)
            {
                OnLeaveCell(new RowColEventArgs(_row, _col));
            }
            _row = r1; _col = c1; _rowSel = r2; _colSel = c2;
            if (show && r1 >= Rows.Fixed && r1 < Rows.Count && c1 >= 0 && c1 < Cols.Count) ShowCell(r1, c1);
            Invalidate();
            if (changed && !_inEvent)
            {
                _inEvent = true;
                try
                {
                    OnRowColChange(EventArgs.Empty);
                    if (r1 >= 0 && c1 >= 0 && r1 < Rows.Count && c1 < Cols.Count) OnEnterCell(EventArgs.Empty);
                }
                finally { _inEvent = false; }
            }
            OnSelChange(EventArgs.Empty);
        }
        public void ShowCell(int row, int col)
        {
            if (row >= Rows.Fixed && row < Rows.Count)
            {
                if (row < TopRow) TopRow = row;
                else { while (row > BottomRow && TopRow < row && _vs.Value < _vs.Maximum) _vs.Value++; }
            }
        }

        // ---- sorting
        public void Sort(SortFlags flags, int col) => Sort(flags, col, col);
        public void Sort(SortFlags flags, int col1, int col2) => Sort(flags, Rows.Fixed, col1, Rows.Count - 1, col2);
        public void Sort(SortFlags flags, CellRange rg) => Sort(flags, rg.TopRow, rg.LeftCol, rg.BottomRow, rg.RightCol);
        public void Sort(int r1, int c1, int r2, int c2, SortFlags flags) => Sort(flags, r1, c1, r2, c2);
        private void Sort(SortFlags flags, int r1, int c1, int r2, int c2)
        {
            FinishEditing();
            if (r2 <= r1) return;
            var rows = Rows.List.GetRange(r1, r2 - r1 + 1);
            Comparison<Row> cmp = (a, b) =>
            {
                for (int c = c1; c <= c2; c++)
                {
                    var f = (flags & SortFlags.UseColSort) != 0 ? Cols[c].Sort : flags;
                    if ((flags & SortFlags.UseColSort) != 0 && f == SortFlags.None) continue;   // UseColSort skips the columns whose Sort is None
                    a.Data.TryGetValue(Cols[c], out var va); b.Data.TryGetValue(Cols[c], out var vb);
                    int r = CompareValues(va, vb, (f & SortFlags.IgnoreCase) != 0);
                    if ((f & SortFlags.Descending) != 0) r = -r;
                    if (r != 0) return r;
                }
                return 0;
            };
            var sorted = rows.Select((r, i) => (r, i)).OrderBy(x => x, Comparer<(Row r, int i)>.Create((x, y) => { int c = cmp(x.r, y.r); return c != 0 ? c : x.i.CompareTo(y.i); })).Select(x => x.r).ToList();
            for (int i = 0; i < sorted.Count; i++) Rows.List[r1 + i] = sorted[i];
            Invalidate();
        }
        private static int CompareValues(object a, object b, bool ignoreCase)
        {
            if (a == null && b == null) return 0;
            if (a == null) return 1;
            if (b == null) return -1;
            if (IsNumber(a) && IsNumber(b)) return Convert.ToDouble(a).CompareTo(Convert.ToDouble(b));
            if (a is DateTime da && b is DateTime db) return da.CompareTo(db);
            return string.Compare(Convert.ToString(a), Convert.ToString(b), ignoreCase, CultureInfo.CurrentCulture);
        }
        private static bool IsNumber(object o) => o is double || o is int || o is decimal || o is float || o is short || o is long || o is byte;

        // ---- sizes
        public void AutoSizeCols() => AutoSizeCols(0, 0, Rows.Count - 1, Cols.Count - 1, 4, 0);
        public void AutoSizeCols(int c1, int c2, int extra) => AutoSizeCols(0, c1, Rows.Count - 1, c2, extra, 0);
        public void AutoSizeCol(int col) => AutoSizeCols(0, col, Rows.Count - 1, col, 4, 0);
        public void AutoSizeCols(int r1, int c1, int r2, int c2, int extra, object flags)
        {
            using (var g = CreateGraphics())
                for (int c = c1; c <= c2 && c < Cols.Count; c++)
                {
                    float w = 10;
                    for (int r = r1; r <= r2 && r < Rows.Count; r++) w = Math.Max(w, g.MeasureString(GetDataDisplay(r, c), StyleOf(r, c).Font).Width);
                    Cols[c].Width = (int)w + extra;
                }
        }
        /// <summary>
        /// These do nothing in this stub: rows keep their heights, whereas C1FlexGrid sizes them to
        /// fit their content.
        /// </summary>
        public void AutoSizeRows() { }
        public void AutoSizeRow(int row) { }
        public void AutoSizeRows(int r1, int c1, int r2, int c2, int extra, object flags) { }

        internal int RowTop(int row) { int y = 0; for (int r = 0; r < row; r++) y += Rows[r].HeightDisplay; return y; }
        internal int ColLeft(int col) { int x = 0; for (int c = 0; c < col; c++) x += Cols[c].WidthDisplay; return x; }
        private int FixedHeight() { int h = 0; for (int r = 0; r < Rows.Fixed && r < Rows.Count; r++) h += Rows[r].HeightDisplay; return h; }
        private int FixedWidth() { int w = 0; for (int c = 0; c < Cols.Fixed && c < Cols.Count; c++) w += Cols[c].WidthDisplay; return w; }

        internal void StructureChanged()
        {
            if (_row >= Rows.Count) _row = Rows.Count - 1;
            if (_rowSel >= Rows.Count) _rowSel = Rows.Count - 1;
            if (_col >= Cols.Count) _col = Cols.Count - 1;
            if (_colSel >= Cols.Count) _colSel = Cols.Count - 1;
            LayoutChanged();
        }
        internal void LayoutChanged()
        {
            if (_vs == null || Rows == null || Cols == null) return;
            int vMax = Math.Max(0, Rows.Count - Rows.Fixed - 1), hMax = Math.Max(0, Cols.Count - Cols.Fixed - 1);
            _vs.Maximum = vMax + Math.Max(0, _vs.LargeChange - 1); _hs.Maximum = hMax + Math.Max(0, _hs.LargeChange - 1);
            if (_vs.Value > vMax) _vs.Value = vMax; if (_hs.Value > hMax) _hs.Value = hMax;
            _vs.Visible = (_scrollBars & ScrollBars.Vertical) != 0 && RowTop(Rows.Count) > ClientSize.Height;
            _hs.Visible = (_scrollBars & ScrollBars.Horizontal) != 0 && ColLeft(Cols.Count) > ClientSize.Width;
            Invalidate();
        }

        // ---- painting
        protected override void OnPaint(PaintEventArgs e)
        {
            if (!_redraw) return;
            var g = e.Graphics;
            g.Clear(Styles.EmptyArea.BackColor);
            var scrollCols = Enumerable.Range(0, Cols.Fixed).Concat(Enumerable.Range(LeftCol, Math.Max(0, Cols.Count - LeftCol))).ToArray();
            int y = 0;
            for (int r = 0; r < Rows.Fixed && r < Rows.Count; r++) { DrawRowCells(g, r, scrollCols, 0, y, this); y += Rows[r].HeightDisplay; }
            for (int r = TopRow; r < Rows.Count && y < ClientSize.Height; r++) { if (Rows[r].HeightDisplay == 0) continue; DrawRowCells(g, r, scrollCols, 0, y, this); y += Rows[r].HeightDisplay; }
        }

        internal void DrawRowCells(Graphics g, int row, int[] cols, float x0, float y, C1FlexGrid screen)
        {
            float x = x0;
            float h = Rows[row].HeightDisplay;
            foreach (int c in cols)
            {
                float w = Cols[c].WidthDisplay;
                if (w <= 0) continue;
                var st = StyleOf(row, c);
                var rc = new RectangleF(x, y, w, h);
                var mr = GetMergedRange(row, c, false);
                string text = GetDataDisplay(row, c);
                if (!mr.IsSingleCell)
                {
                    // a merged block is drawn once, by its first visible cell in this row band
                    if ((mr.LeftCol != c && cols.Contains(mr.LeftCol)) || (mr.TopRow != row && screen == null)) { x += w; continue; }
                    if (mr.TopRow != row) { x += w; continue; }
                    float mw = 0; foreach (int cc in cols) if (cc >= mr.LeftCol && cc <= mr.RightCol) mw += Cols[cc].WidthDisplay;
                    float mh = 0; for (int rr = mr.TopRow; rr <= mr.BottomRow; rr++) mh += Rows[rr].HeightDisplay;
                    rc = new RectangleF(x, y, mw, mh);
                    text = GetDataDisplay(mr.TopRow, mr.LeftCol);
                }
                // WithFocus is drawn like Always here, whereas C1FlexGrid shows the selection
                // highlight only while the grid has focus.
                bool selected = screen != null && HighLight != HighLightEnum.Never && row >= Rows.Fixed && c >= Cols.Fixed && Selection.Contains(row, c) && !(row == _row && c == _col);
                var back = selected ? Styles.Highlight.BackColor : st.BackColor;
                var fore = selected ? Styles.Highlight.ForeColor : st.ForeColor;
                using (var b = new SolidBrush(back)) g.FillRectangle(b, rc);
                var v = GetData(mr.TopRow, mr.LeftCol);
                var img = GetCellImage(row, c);
                if (img != null) g.DrawImage(img, rc.X + 1, rc.Y + 1, Math.Min(img.Width, rc.Width - 2), Math.Min(img.Height, rc.Height - 2));
                if (IsCheck(mr.TopRow, mr.LeftCol) && row >= Rows.Fixed)
                {
                    var cb = new Rectangle((int)(rc.X + (rc.Width - 13) / 2), (int)(rc.Y + (rc.Height - 13) / 2), 13, 13);
                    ControlPaint.DrawCheckBox(g, cb, Equals(v, true) ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
                }
                else if (text.Length > 0)
                {
                    var a = AlignOf(row, c, v);
                    using (var sf = new StringFormat())
                    using (var fb = new SolidBrush(fore))
                    {
                        int ai = (int)a / 3;
                        sf.Alignment = ai == 0 ? StringAlignment.Near : ai == 1 ? StringAlignment.Center : StringAlignment.Far;
                        int vi = (int)a % 3;
                        sf.LineAlignment = vi == 0 ? StringAlignment.Near : vi == 1 ? StringAlignment.Center : StringAlignment.Far;
                        if (!st.WordWrap) sf.FormatFlags |= StringFormatFlags.NoWrap;
                        sf.Trimming = StringTrimming.EllipsisCharacter;
                        var tr = RectangleF.Inflate(rc, -2, -1);
                        g.DrawString(text, st.Font, fb, tr, sf);
                    }
                }
                // Every border style but None is drawn as a plain line on the right and bottom
                // edges, with Direction ignored, unlike C1FlexGrid's double, raised and other
                // borders.
                if (st.Border.Style != BorderStyleEnum.None)
                    using (var p = new Pen(st.Border.Color, st.Border.Width))
                    {
                        g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1);
                        g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1);
                    }
                // Every FocusRect kind but None is drawn as the same dotted rectangle in this
                // stub.
                if (screen != null && row == _row && c == _col && Focused && FocusRect != FocusRectEnum.None)
                    ControlPaint.DrawFocusRectangle(g, Rectangle.Round(rc));
                x += w;
            }
        }

        public Image CreateImage() => CreateImage(0, 0, Rows.Count - 1, Cols.Count - 1);
        public Image CreateImage(CellRange rg) => CreateImage(rg.TopRow, rg.LeftCol, rg.BottomRow, rg.RightCol);
        public Image CreateImage(int r1, int c1, int r2, int c2)
        {
            var cols = Enumerable.Range(0, Math.Min(Cols.Fixed, c1)).Concat(Enumerable.Range(c1, Math.Max(0, c2 - c1 + 1))).Where(c => c < Cols.Count && Cols[c].WidthDisplay > 0).ToArray();
            var rows = Enumerable.Range(0, Math.Min(Rows.Fixed, r1)).Concat(Enumerable.Range(r1, Math.Max(0, r2 - r1 + 1))).Where(r => r < Rows.Count && Rows[r].HeightDisplay > 0).ToArray();
            int w = Math.Max(1, cols.Sum(c => Cols[c].WidthDisplay)), h = Math.Max(1, rows.Sum(r => Rows[r].HeightDisplay));
            var bmp = new Bitmap(w, h);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                float y = 0;
                foreach (var r in rows) { DrawRowCells(g, r, cols, 0, y, null); y += Rows[r].HeightDisplay; }
            }
            return bmp;
        }

        // ---- mouse and keyboard
        public HitTestInfo HitTest(int x, int y)
        {
            int row = -1, col = -1;
            int yy = 0;
            for (int r = 0; r < Rows.Fixed && r < Rows.Count; r++) { if (y >= yy && y < yy + Rows[r].HeightDisplay) row = r; yy += Rows[r].HeightDisplay; }
            if (row < 0) for (int r = TopRow; r < Rows.Count; r++) { int hh = Rows[r].HeightDisplay; if (y >= yy && y < yy + hh) { row = r; break; } yy += hh; }
            int xx = 0;
            for (int c = 0; c < Cols.Fixed && c < Cols.Count; c++) { if (x >= xx && x < xx + Cols[c].WidthDisplay) col = c; xx += Cols[c].WidthDisplay; }
            if (col < 0) for (int c = LeftCol; c < Cols.Count; c++) { int ww = Cols[c].WidthDisplay; if (x >= xx && x < xx + ww) { col = c; break; } xx += ww; }
            return new HitTestInfo(row, col);
        }
        public HitTestInfo HitTest(Point p) => HitTest(p.X, p.Y);
        public HitTestInfo HitTest() { var p = PointToClient(MousePosition); return HitTest(p.X, p.Y); }
        // the cell under the mouse as of the last mouse message (-1 outside the cells), as MouseHoverCell saw it
        public int MouseRow => _hoverRow;
        public int MouseCol => _hoverCol;

        private int _hoverRow = -1, _hoverCol = -1;
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            var h = HitTest(e.X, e.Y);
            if (h.Row != _hoverRow || h.Column != _hoverCol) { _hoverRow = h.Row; _hoverCol = h.Column; OnMouseHoverCell(EventArgs.Empty); }
        }
        protected override void OnMouseLeave(EventArgs e) { base.OnMouseLeave(e); _hoverRow = _hoverCol = -1; }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            Focus();
            var h = HitTest(e.X, e.Y);
            if (h.Row >= Rows.Fixed && h.Column >= Cols.Fixed)
            {
                if ((ModifierKeys & Keys.Shift) != 0) { _rowSel = h.Row; _colSel = h.Column; Invalidate(); OnSelChange(EventArgs.Empty); }
                else Select(h.Row, h.Column);
                if (IsCheck(h.Row, h.Column) && CanEdit(h.Row, h.Column)) ToggleCheck(h.Row, h.Column);
            }
            base.OnMouseDown(e);
        }
        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            if (_row >= Rows.Fixed && _col >= Cols.Fixed && !IsCheck(_row, _col)) StartEditing(_row, _col);
        }
        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode) { case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right: case Keys.Enter: case Keys.Tab: return KeyActionTab != KeyActionEnum.None || (keyData & Keys.KeyCode) != Keys.Tab; }
            return base.IsInputKey(keyData);
        }
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled) return;
            switch (e.KeyCode)
            {
                case Keys.Up: if (_row > Rows.Fixed) Select(_row - 1, _col); e.Handled = true; break;
                case Keys.Down: if (_row < Rows.Count - 1) Select(_row + 1, _col); e.Handled = true; break;
                case Keys.Left: if (_col > Cols.Fixed) Select(_row, _col - 1); e.Handled = true; break;
                case Keys.Right: if (_col < Cols.Count - 1) Select(_row, _col + 1); e.Handled = true; break;
                case Keys.Enter: MoveAfterEdit(KeyActionEnter); e.Handled = true; break;
                case Keys.Tab: if (KeyActionTab != KeyActionEnum.None) { MoveAfterEdit(KeyActionTab); e.Handled = true; } break;
                case Keys.F2: StartEditing(_row, _col); e.Handled = true; break;
                case Keys.Space: if (_row >= 0 && _col >= 0 && IsCheck(_row, _col) && CanEdit(_row, _col)) { ToggleCheck(_row, _col); e.Handled = e.SuppressKeyPress = true; } break;
                case Keys.Delete:
                    if (CanEdit(_row, _col))
                    {
                        var ka = new KeyPressEditEventArgs(_row, _col, (char)127); OnKeyPressEdit(ka);
                        if (!ka.Handled) SetDataByUser(_row, _col, "");
                    }
                    break;
            }
        }
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (e.Handled || char.IsControl(e.KeyChar) || _row < Rows.Fixed || _col < Cols.Fixed) return;
            if (StartEditing(_row, _col) && (_editor is TextBox || _editor is ComboBox cb && cb.DropDownStyle == ComboBoxStyle.DropDown))
            {
                var ka = new KeyPressEditEventArgs(_row, _col, e.KeyChar);
                OnKeyPressEdit(ka);
                _editor.Text = ka.Handled ? "" : ka.KeyChar.ToString();
                if (_editor is TextBox tb) tb.SelectionStart = tb.Text.Length; else ((ComboBox)_editor).SelectionStart = _editor.Text.Length;
            }
            e.Handled = true;
        }

        private void MoveAfterEdit(KeyActionEnum a)
        {
            switch (a)
            {
                case KeyActionEnum.MoveDown: if (_row < Rows.Count - 1) Select(_row + 1, _col); break;
                case KeyActionEnum.MoveDownWrap: if (_row < Rows.Count - 1) Select(_row + 1, _col); else if (_col < Cols.Count - 1) Select(Rows.Fixed, _col + 1); break;
                case KeyActionEnum.MoveAcross: case KeyActionEnum.MoveAcrossOut: case KeyActionEnum.CycleOutside:
                    if (_col < Cols.Count - 1) Select(_row, _col + 1); else if (_row < Rows.Count - 1) Select(_row + 1, Cols.Fixed); break;
            }
        }

        // A check box: a Boolean value, or any cell of a Boolean column (empty ones unticked).
        private bool IsCheck(int row, int col) => GetData(row, col) is bool || DataTypeOf(row, col) == typeof(bool);

        private bool CanEdit(int row, int col) => AllowEditing && row >= Rows.Fixed && col >= Cols.Fixed && row < Rows.Count && col < Cols.Count && Cols[col].AllowEditing && Rows[row].AllowEditing;

        private void ToggleCheck(int row, int col)
        {
            var be = new RowColEventArgs(row, col); OnBeforeEdit(be); if (be.Cancel) return;
            SetData(row, col, !Equals(GetData(row, col), true));
            OnAfterEdit(new RowColEventArgs(row, col));
        }

        internal void SetDataByUser(int row, int col, string text)
        {
            var ve = new ValidateEditEventArgs(row, col, CheckEnum.None); OnValidateEdit(ve);
            if (ve.Cancel) return;
            _editingCommit = true;
            bool ok;
            try { ok = SetData(row, col, text); } finally { _editingCommit = false; }
            if (!ok) { OnGridError(new GridErrorEventArgs(row, col, new FormatException(text))); return; }
            OnAfterEdit(new RowColEventArgs(row, col));
        }

        public bool StartEditing() => StartEditing(_row, _col);
        public bool StartEditing(int row, int col)
        {
            if (!CanEdit(row, col)) return false;
            if (_editor != null) return true;
            var be = new RowColEventArgs(row, col); OnBeforeEdit(be); if (be.Cancel) return false;
            var se = new RowColEventArgs(row, col); OnStartEdit(se); if (se.Cancel) return false;
            _editRow = row; _editCol = col;
            var rc = new Rectangle(ColLeft(col) - (col >= Cols.Fixed ? ColLeft(LeftCol) - FixedWidth() : 0), RowTop(row) - (row >= Rows.Fixed ? RowTop(TopRow) - FixedHeight() : 0), Cols[col].WidthDisplay, Rows[row].HeightDisplay);
            string combo = !string.IsNullOrEmpty(GetCellStyle(row, col)?.ComboList) ? GetCellStyle(row, col).ComboList : !string.IsNullOrEmpty(Cols[col].ComboList) ? Cols[col].ComboList : ComboList;
            if (!string.IsNullOrEmpty(combo))
            {
                var cb = new ComboBox { Bounds = rc, DropDownStyle = combo.StartsWith("|") ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList, Font = StyleOf(row, col).Font };
                foreach (var item in combo.Split('|')) if (item.Length > 0) cb.Items.Add(item);
                cb.Text = GetDataDisplay(row, col);
                if (cb.DropDownStyle == ComboBoxStyle.DropDownList) cb.SelectedItem = cb.Items.Cast<object>().FirstOrDefault(i => i.ToString() == GetDataDisplay(row, col));
                cb.KeyDown += EditorKeyDown;
                cb.SelectionChangeCommitted += (s, e) => { };
                cb.DropDownClosed += (s, e) => OnComboCloseUp(new RowColEventArgs(_editRow, _editCol));
                _editor = cb;
            }
            else
            {
                var v = GetData(row, col);
                var tb = new TextBox { Bounds = rc, BorderStyle = System.Windows.Forms.BorderStyle.None, Font = StyleOf(row, col).Font, Text = v is IFormattable && !(v is DateTime) ? Convert.ToString(v, CultureInfo.CurrentCulture) : GetDataDisplay(row, col) };
                tb.KeyDown += EditorKeyDown;
                tb.KeyPress += (s, e) =>
                {
                    if (e.KeyChar == '\r' || e.KeyChar == (char)27) { e.Handled = true; return; }
                    var ka = new KeyPressEditEventArgs(_editRow, _editCol, e.KeyChar);
                    OnKeyPressEdit(ka);
                    if (ka.Handled) e.Handled = true;
                    else if (ka.KeyChar != e.KeyChar) { e.Handled = true; if (ka.KeyChar != '\0') tb.SelectedText = ka.KeyChar.ToString(); }
                };
                tb.TextChanged += (s, e) => OnChangeEdit(EventArgs.Empty);
                _editor = tb;
            }
            _editor.Leave += (s, e) => FinishEditing();
            Controls.Add(_editor);
            _editor.BringToFront();
            _editor.Focus();
            OnSetupEditor(new RowColEventArgs(row, col));
            return true;
        }

        private void EditorKeyDown(object sender, KeyEventArgs e)
        {
            var ke = new KeyEditEventArgs(_editRow, _editCol, e.KeyData);
            OnKeyDownEdit(ke);
            if (ke.Handled) { e.Handled = true; return; }
            if (e.KeyCode == Keys.Escape) { FinishEditing(true); e.Handled = true; Focus(); }
            else if (e.KeyCode == Keys.Enter) { FinishEditing(); e.Handled = true; e.SuppressKeyPress = true; Focus(); MoveAfterEdit(KeyActionEnter); }
            else if (e.KeyCode == Keys.Tab && KeyActionTab != KeyActionEnum.None) { FinishEditing(); e.Handled = true; Focus(); MoveAfterEdit(KeyActionTab); }
            else if ((e.KeyCode == Keys.Up || e.KeyCode == Keys.Down) && _editor is TextBox) { FinishEditing(); Focus(); OnKeyDown(e); e.Handled = true; }
        }

        public void FinishEditing() => FinishEditing(false);
        public bool FinishEditing(bool cancel)
        {
            if (_editor == null) return true;
            var ed = _editor; _editor = null;
            string text = ed is ComboBox cb ? cb.Text : ed.Text;
            Controls.Remove(ed);
            ed.Dispose();
            if (!cancel) SetDataByUser(_editRow, _editCol, text);
            Invalidate();
            return true;
        }

        // ---- events
        public event RowColEventHandler BeforeEdit, AfterEdit, StartEdit, CellChanged, LeaveCell, SetupEditor, ComboCloseUp;
        public event ValidateEditEventHandler ValidateEdit;
        public event KeyPressEditEventHandler KeyPressEdit;
        /// <summary>
        /// KeyUpEdit is never raised here, unlike C1FlexGrid, which raises it on key release in the
        /// cell editor.
        /// </summary>
        public event KeyEditEventHandler KeyDownEdit, KeyUpEdit;
        /// <summary>
        /// AfterDataRefresh is never raised in this stub, as nothing is ever bound.
        /// </summary>
        public event EventHandler RowColChange, EnterCell, SelChange, MouseHoverCell, ChangeEdit, AfterDataRefresh;
        /// <summary>
        /// None of these are raised here; C1FlexGrid raises them around changes of the cursor cell,
        /// the selection and the scroll position.
        /// </summary>
        public event RangeEventHandler BeforeRowColChange, AfterRowColChange, BeforeSelChange, AfterSelChange, BeforeScroll, AfterScroll;
        public event GridErrorEventHandler GridError;
        public event OwnerDrawCellEventHandler OwnerDrawCell;
        /// <summary>
        /// Never raised in this stub, and clicking a column header sorts nothing, whereas
        /// C1FlexGrid sorts by the clicked column when AllowSorting allows it and raises these
        /// around the sort.
        /// </summary>
        public event SortColEventHandler BeforeSort, AfterSort;

        protected virtual void OnBeforeEdit(RowColEventArgs e) => BeforeEdit?.Invoke(this, e);
        protected virtual void OnStartEdit(RowColEventArgs e) => StartEdit?.Invoke(this, e);
        protected virtual void OnAfterEdit(RowColEventArgs e) => AfterEdit?.Invoke(this, e);
        protected virtual void OnValidateEdit(ValidateEditEventArgs e) => ValidateEdit?.Invoke(this, e);
        protected virtual void OnCellChanged(RowColEventArgs e) { if (!_initializing) CellChanged?.Invoke(this, e); }
        protected virtual void OnLeaveCell(RowColEventArgs e) => LeaveCell?.Invoke(this, e);
        protected virtual void OnEnterCell(EventArgs e) => EnterCell?.Invoke(this, e);
        protected virtual void OnRowColChange(EventArgs e) => RowColChange?.Invoke(this, e);
        protected virtual void OnSelChange(EventArgs e) => SelChange?.Invoke(this, e);
        protected virtual void OnKeyPressEdit(KeyPressEditEventArgs e) => KeyPressEdit?.Invoke(this, e);
        protected virtual void OnKeyDownEdit(KeyEditEventArgs e) => KeyDownEdit?.Invoke(this, e);
        protected virtual void OnMouseHoverCell(EventArgs e) => MouseHoverCell?.Invoke(this, e);
        protected virtual void OnChangeEdit(EventArgs e) => ChangeEdit?.Invoke(this, e);
        protected virtual void OnSetupEditor(RowColEventArgs e) => SetupEditor?.Invoke(this, e);
        protected virtual void OnComboCloseUp(RowColEventArgs e) => ComboCloseUp?.Invoke(this, e);
        protected virtual void OnGridError(GridErrorEventArgs e) => GridError?.Invoke(this, e);

        protected override void OnResize(EventArgs e) { base.OnResize(e); LayoutChanged(); }
        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Invalidate(); }
        // Focus passing into the grid's own cell editor is no loss of focus for the grid's handlers
        // (as in the real control, where typing into a cell raises no LostFocus).
        protected override void OnLostFocus(EventArgs e) { if (_editor == null) base.OnLostFocus(e); Invalidate(); }

        public void BeginInit() { _initializing = true; }
        public void EndInit() { _initializing = false; LayoutChanged(); }
        public void BeginUpdate() { _redraw = false; }
        public void EndUpdate() { _redraw = true; Invalidate(); }

        // ---- clipboard
        internal string ClipOf(CellRange rg)
        {
            var sb = new StringBuilder();
            for (int r = rg.TopRow; r <= rg.BottomRow; r++)
            {
                if (r > rg.TopRow) sb.Append('\n');
                for (int c = rg.LeftCol; c <= rg.RightCol; c++) { if (c > rg.LeftCol) sb.Append('\t'); sb.Append(GetDataDisplay(r, c)); }
            }
            return sb.ToString();
        }
        internal void SetClip(CellRange rg, string clip)
        {
            var lines = clip.Replace("\r", "").Split('\n');
            for (int i = 0; i < lines.Length && rg.TopRow + i < Rows.Count; i++)
            {
                var cells = lines[i].Split('\t');
                for (int j = 0; j < cells.Length && rg.LeftCol + j < Cols.Count; j++) SetData(rg.TopRow + i, rg.LeftCol + j, cells[j]);
            }
        }
        public string Clip { get => ClipOf(Selection.Normalize()); set => SetClip(Selection.Normalize(), value); }

        // ---- ColumnInfo: "cols,fixedCols,...,Columns:" then entries "index{Key:Value;...}" separated by tabs.
        // Keys: Width, Caption, Name, DataType, Format, ComboList, AllowEditing, Visible, TextAlign, Style.
        private void ParseColumnInfo(string s)
        {
            if (string.IsNullOrEmpty(s)) return;
            int ci = s.IndexOf("Columns:", StringComparison.Ordinal);
            var head = (ci >= 0 ? s.Substring(0, ci) : s).Split(',');
            if (head.Length > 0 && int.TryParse(head[0], out int n)) Cols.Count = n;
            if (head.Length > 1 && int.TryParse(head[1], out int f)) Cols.Fixed = f;
            if (head.Length > 5 && int.TryParse(head[5], out int dw) && dw > 0) Cols.DefaultSize = dw;
            if (ci < 0) return;
            string rest = s.Substring(ci + 8);
            int pos = 0;
            while (pos < rest.Length)
            {
                int open = rest.IndexOf('{', pos);
                if (open < 0) break;
                int close = FindClose(rest, open);
                if (!int.TryParse(rest.Substring(pos, open - pos).Trim(' ', '\t', '\r', '\n'), out int idx) || idx >= Cols.Count) { pos = close + 1; continue; }
                var col = Cols[idx];
                foreach (var kv in SplitProps(rest.Substring(open + 1, close - open - 1)))
                {
                    string k = kv.Key, v = kv.Value;
                    switch (k)
                    {
                        case "Width": col.Width = int.Parse(v); break;
                        case "Caption": col.Caption = v; break;
                        case "Name": col.Name = v; break;
                        case "DataType": col.DataType = CellStyle.ParseType(v); break;
                        case "Format": col.Format = v; break;
                        case "ComboList": col.ComboList = v; break;
                        case "AllowEditing": col.AllowEditing = bool.Parse(v); break;
                        case "AllowMerging": col.AllowMerging = bool.Parse(v); break;
                        case "Visible": col.Visible = bool.Parse(v); break;
                        case "TextAlign": col.TextAlign = (TextAlignEnum)Enum.Parse(typeof(TextAlignEnum), v, true); break;
                        case "Style": col.StyleNew.ParseString(v.Replace('|', ';')); break;
                    }
                }
                pos = close + 1;
            }
        }
        private static int FindClose(string s, int open)
        {
            bool q = false;
            for (int i = open + 1; i < s.Length; i++) { if (s[i] == '"') q = !q; else if (s[i] == '}' && !q) return i; }
            return s.Length - 1;
        }
        private static IEnumerable<KeyValuePair<string, string>> SplitProps(string body)
        {
            int i = 0;
            while (i < body.Length)
            {
                int colon = body.IndexOf(':', i);
                if (colon < 0) yield break;
                string key = body.Substring(i, colon - i).Trim();
                int j = colon + 1; string val;
                if (j < body.Length && body[j] == '"') { int end = body.IndexOf('"', j + 1); if (end < 0) end = body.Length; val = body.Substring(j + 1, end - j - 1); j = body.IndexOf(';', end); if (j < 0) j = body.Length; }
                else { int end = body.IndexOf(';', j); if (end < 0) end = body.Length; val = body.Substring(j, end - j); j = end; }
                yield return new KeyValuePair<string, string>(key, val);
                i = j + 1;
            }
        }
        private string BuildColumnInfo()
        {
            var sb = new StringBuilder();
            sb.Append(Cols.Count).Append(',').Append(Cols.Fixed).Append(",0,0,0,").Append(Cols.DefaultSize).Append(",Columns:");
            for (int c = 0; c < Cols.Count; c++)
            {
                var col = Cols[c];
                sb.Append(c).Append('{');
                if (col.Width >= 0) sb.Append("Width:").Append(col.Width).Append(';');
                if (!string.IsNullOrEmpty(col.Caption)) sb.Append("Caption:\"").Append(col.Caption).Append("\";");
                if (col.DataType != null) sb.Append("DataType:").Append(col.DataType.FullName).Append(';');
                if (!string.IsNullOrEmpty(col.Format)) sb.Append("Format:\"").Append(col.Format).Append("\";");
                if (!string.IsNullOrEmpty(col.ComboList)) sb.Append("ComboList:\"").Append(col.ComboList).Append("\";");
                if (!col.AllowEditing) sb.Append("AllowEditing:False;");
                if (!col.Visible) sb.Append("Visible:False;");
                sb.Append("}\t");
            }
            return sb.ToString();
        }

        // ---- files
        public void SaveGrid(string fileName, FileFormatEnum format) => SaveGrid(fileName, format, FileFlags.None, Encoding.Default);
        public void SaveGrid(string fileName, FileFormatEnum format, FileFlags flags) => SaveGrid(fileName, format, flags, Encoding.Default);
        public void SaveGrid(string fileName, int format, int flags) => SaveGrid(fileName, (FileFormatEnum)format, (FileFlags)flags, Encoding.Default);
        public void SaveGrid(string fileName, FileFormatEnum format, bool includeFixed) => SaveGrid(fileName, format, includeFixed ? FileFlags.IncludeFixedCells : FileFlags.None, Encoding.Default);
        public void SaveGrid(string fileName, FileFormatEnum format, FileFlags flags, Encoding encoding)
        {
            FinishEditing();
            switch (format)
            {
                case FileFormatEnum.Excel: GridFiles.SaveExcel(this, fileName, null, flags); break;
                case FileFormatEnum.Binary: case FileFormatEnum.CustomBinary: GridFiles.SaveBinary(this, fileName, format == FileFormatEnum.CustomBinary); break;
                case FileFormatEnum.Xml: GridFiles.SaveXml(this, fileName); break;
                default: GridFiles.SaveText(this, fileName, format == FileFormatEnum.TextComma ? ',' : '\t', flags, encoding ?? Encoding.Default); break;
            }
        }
        public void LoadGrid(string fileName, FileFormatEnum format) => LoadGrid(fileName, format, FileFlags.None, Encoding.Default);
        public void LoadGrid(string fileName, FileFormatEnum format, FileFlags flags) => LoadGrid(fileName, format, flags, Encoding.Default);
        public void LoadGrid(string fileName, int format, int flags) => LoadGrid(fileName, (FileFormatEnum)format, (FileFlags)flags, Encoding.Default);
        public void LoadGrid(string fileName, FileFormatEnum format, bool includeFixed) => LoadGrid(fileName, format, includeFixed ? FileFlags.IncludeFixedCells : FileFlags.None, Encoding.Default);
        public void LoadGrid(string fileName, FileFormatEnum format, FileFlags flags, Encoding encoding)
        {
            FinishEditing();
            switch (format)
            {
                case FileFormatEnum.Excel: GridFiles.LoadExcel(this, fileName, null, flags); break;
                case FileFormatEnum.Binary: case FileFormatEnum.CustomBinary: GridFiles.LoadBinary(this, fileName); break;
                case FileFormatEnum.Xml: GridFiles.LoadXml(this, fileName); break;
                default: GridFiles.LoadText(this, fileName, format == FileFormatEnum.TextComma ? ',' : '\t', flags, encoding ?? Encoding.Default); break;
            }
            Invalidate();
        }
        public void SaveExcel(string fileName) => GridFiles.SaveExcel(this, fileName, null, FileFlags.None);
        public void SaveExcel(string fileName, FileFlags flags) => GridFiles.SaveExcel(this, fileName, null, flags);
        public void SaveExcel(string fileName, string sheetName) => GridFiles.SaveExcel(this, fileName, sheetName, FileFlags.None);
        public void SaveExcel(string fileName, string sheetName, FileFlags flags) => GridFiles.SaveExcel(this, fileName, sheetName, flags);
        public void LoadExcel(string fileName) => GridFiles.LoadExcel(this, fileName, null, FileFlags.None);
        public void LoadExcel(string fileName, FileFlags flags) => GridFiles.LoadExcel(this, fileName, null, flags);
        public void LoadExcel(string fileName, string sheetName) => GridFiles.LoadExcel(this, fileName, sheetName, FileFlags.None);
        public void LoadExcel(string fileName, string sheetName, FileFlags flags) => GridFiles.LoadExcel(this, fileName, sheetName, flags);
        public string[] LoadExcelSheetNames(string fileName) => GridFiles.SheetNames(fileName);
        public void WriteXml(string fileName) { FinishEditing(); GridFiles.SaveXml(this, fileName); }

        // ---- printing
        public bool PrintGrid(string docName) => PrintGrid(docName, PrintGridFlags.None, "", "");
        public bool PrintGrid(string docName, PrintGridFlags flags) => PrintGrid(docName, flags, "", "");
        /// <summary>
        /// Fitting flags are ignored here and pages print at the grid's actual size, whereas
        /// C1FlexGrid scales to the page width or page with FitToPageWidth and FitToPage.
        /// </summary>
        public bool PrintGrid(string docName, PrintGridFlags flags, string header, string footer)
        {
            FinishEditing();
            var pp = PrintParameters;
            var doc = pp.PrintDocument;
            doc.DocumentName = docName ?? "";
            pp.Header = header ?? ""; pp.Footer = footer ?? "";
            if ((flags & PrintGridFlags.ShowPageSetupDialog) != 0)
                using (var ps = new PageSetupDialog { Document = doc }) if (ps.ShowDialog(FindForm()) != DialogResult.OK) return false;
            if ((flags & PrintGridFlags.ShowPreviewDialog) != 0)
            {
                var dlg = pp.PrintPreviewDialog;
                dlg.Document = doc;
                if (string.IsNullOrEmpty(dlg.Text)) dlg.Text = docName;
                dlg.ShowDialog(FindForm());
                return true;
            }
            if ((flags & PrintGridFlags.ShowPrintDialog) != 0)
                using (var pd = new PrintDialog { Document = doc, UseEXDialog = true }) if (pd.ShowDialog(FindForm()) != DialogResult.OK) return false;
            GridPrinter.Print(doc);
            return true;
        }
    }

    public class HitTestInfo
    {
        public HitTestInfo(int row, int col) { Row = row; Column = col; }
        public int Row { get; }
        public int Column { get; }
        public int Col => Column;
        /// <summary>
        /// Only None or Cell here, whereas C1FlexGrid also reports headers, resize areas and check
        /// boxes.
        /// </summary>
        public HitTestTypeEnum Type => Row < 0 || Column < 0 ? HitTestTypeEnum.None : HitTestTypeEnum.Cell;
    }
    public enum HitTestTypeEnum { None, Cell, ColumnHeader, RowHeader, ColumnResize, RowResize, Checkbox }
}
