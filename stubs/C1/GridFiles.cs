// Stand-in for the ComponentOne grid's file support: text (comma or tab separated), .xls through NPOI,
// and the stand-in's own binary and XML formats. A grid is saved whole (every row and column, fixed
// ones included) and loading gives it back in the same shape; in an .xls sheet the fixed cells take part
// only with FileFlags.IncludeFixedCells, else the sheet holds the grid's scrollable cells.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace C1.Win.C1FlexGrid
{
    /// <summary>
    /// Saving reads cells with GetData and writes one file; loading calls Resize first, which keeps
    /// at least the fixed rows and columns and clears content from the start cell on, and then puts
    /// values back with SetData. The text and .xls savers pick rows and columns through RowsOf and
    /// ColsOf, which drop hidden ones only under FileFlags.VisibleOnly, while the binary and XML
    /// savers walk the whole grid and take no flags. The .xls saver and loader shift by the same
    /// FirstRow and FirstCol offset, so without IncludeFixedCells the sheet's first cell maps to
    /// the grid's first scrollable cell. Text loading gives back strings and skips empty fields,
    /// and .xls loading keeps numbers, dates, booleans and non-empty text, reading formula cells by
    /// their cached result.
    /// </summary>
    internal static class GridFiles
    {
        private static IEnumerable<int> RowsOf(C1FlexGrid g, FileFlags f) => Enumerable.Range(0, g.Rows.Count).Where(r => (f & FileFlags.VisibleOnly) == 0 || g.Rows[r].Visible);
        private static IEnumerable<int> ColsOf(C1FlexGrid g, FileFlags f) => Enumerable.Range(0, g.Cols.Count).Where(c => (f & FileFlags.VisibleOnly) == 0 || g.Cols[c].Visible);

        private static string TextOf(C1FlexGrid g, int r, int c, FileFlags f)
        {
            if ((f & FileFlags.AsDisplayed) != 0) { var v0 = g.GetData(r, c); return v0 is bool b0 ? b0.ToString() : g.GetDataDisplay(r, c); }
            var v = g.GetData(r, c);
            return v == null ? "" : Convert.ToString(v, CultureInfo.CurrentCulture);
        }

        // the first row and column an .xls sheet holds: the fixed cells only with IncludeFixedCells
        private static int FirstRow(C1FlexGrid g, FileFlags f) => (f & FileFlags.IncludeFixedCells) != 0 ? 0 : g.Rows.Fixed;
        private static int FirstCol(C1FlexGrid g, FileFlags f) => (f & FileFlags.IncludeFixedCells) != 0 ? 0 : g.Cols.Fixed;

        private static void Resize(C1FlexGrid g, int rows, int cols, int r0 = 0, int c0 = 0)
        {
            g.Rows.Count = Math.Max(rows, g.Rows.Fixed);
            g.Cols.Count = Math.Max(cols, g.Cols.Fixed);
            if (g.Rows.Count > r0 && g.Cols.Count > c0) g.Clear(ClearFlags.Content, r0, c0, g.Rows.Count - 1, g.Cols.Count - 1);
        }

        // ---- text
        public static void SaveText(C1FlexGrid g, string file, char sep, FileFlags f, Encoding enc)
        {
            var sb = new StringBuilder();
            var cols = ColsOf(g, f).ToArray();
            foreach (int r in RowsOf(g, f))
            {
                sb.Append(string.Join(sep.ToString(), cols.Select(c => Quote(TextOf(g, r, c, f), sep))));
                sb.Append("\r\n");
            }
            File.WriteAllText(file, sb.ToString(), enc);
        }
        private static string Quote(string s, char sep) => s.IndexOf(sep) >= 0 || s.IndexOf('"') >= 0 || s.IndexOf('\n') >= 0 || s.IndexOf('\r') >= 0 ? "\"" + s.Replace("\"", "\"\"") + "\"" : s;

        public static void LoadText(C1FlexGrid g, string file, char sep, FileFlags f, Encoding enc)
        {
            var rows = ParseText(File.ReadAllText(file, enc), sep);
            Resize(g, rows.Count, rows.Count == 0 ? g.Cols.Count : rows.Max(x => x.Count));
            for (int r = 0; r < rows.Count; r++)
                for (int c = 0; c < rows[r].Count; c++)
                    if (rows[r][c].Length > 0) g.SetData(r, c, rows[r][c]);
        }
        internal static List<List<string>> ParseText(string text, char sep)
        {
            var rows = new List<List<string>>();
            var row = new List<string>(); var cell = new StringBuilder();
            bool q = false, any = false;
            for (int i = 0; i < text.Length; i++)
            {
                char ch = text[i];
                if (q)
                {
                    if (ch == '"') { if (i + 1 < text.Length && text[i + 1] == '"') { cell.Append('"'); i++; } else q = false; }
                    else cell.Append(ch);
                    continue;
                }
                if (ch == '"') { q = true; any = true; }
                else if (ch == sep) { row.Add(cell.ToString()); cell.Clear(); any = true; }
                else if (ch == '\r') { }
                else if (ch == '\n') { row.Add(cell.ToString()); cell.Clear(); rows.Add(row); row = new List<string>(); any = false; }
                else { cell.Append(ch); any = true; }
            }
            if (any || cell.Length > 0) { row.Add(cell.ToString()); rows.Add(row); }
            return rows;
        }

        // ---- Excel (.xls through NPOI)
        public static void SaveExcel(C1FlexGrid g, string file, string sheetName, FileFlags f)
        {
            var wb = new HSSFWorkbook();
            var sh = wb.CreateSheet(string.IsNullOrEmpty(sheetName) ? "Sheet1" : sheetName);
            var fmt = wb.CreateDataFormat();
            var styles = new Dictionary<string, ICellStyle>();
            ICellStyle StyleFor(string nf)
            {
                if (!styles.TryGetValue(nf, out var st)) { st = wb.CreateCellStyle(); st.DataFormat = fmt.GetFormat(nf); styles[nf] = st; }
                return st;
            }
            int ri = 0, r0 = FirstRow(g, f), c0 = FirstCol(g, f);
            var cols = ColsOf(g, f).Where(c => c >= c0).ToArray();
            foreach (int r in RowsOf(g, f).Where(r => r >= r0))
            {
                var xr = sh.CreateRow(ri);
                if (g.Rows[r].Height == 0) xr.ZeroHeight = true; // a hidden row (height 0) stays hidden
                int ci = 0;
                foreach (int c in cols)
                {
                    var v = g.GetData(r, c);
                    var cell = xr.CreateCell(ci); // every cell, empty ones too: the sheet keeps the grid's rows and columns
                    if (v != null)
                    {
                        string nf = g.FormatOf(r, c);
                        switch (v)
                        {
                            case bool b: cell.SetCellValue(b); break;
                            case DateTime d: cell.SetCellValue(d); cell.CellStyle = StyleFor(string.IsNullOrEmpty(nf) ? "dd.mm.yyyy" : nf.Replace("MM", "mm")); break;
                            case double _: case float _: case decimal _: case int _: case short _: case long _: case byte _:
                                cell.SetCellValue(Convert.ToDouble(v));
                                if (!string.IsNullOrEmpty(nf) && nf.Length > 1) cell.CellStyle = StyleFor(nf);
                                break;
                            default: cell.SetCellValue(Convert.ToString(v, CultureInfo.CurrentCulture)); break;
                        }
                    }
                    ci++;
                }
                ri++;
            }
            for (int i = 0; i < cols.Length; i++) sh.SetColumnWidth(i, Math.Min(255 * 256, Math.Max(1, g.Cols[cols[i]].WidthDisplay) * 256 / 7));
            if ((f & FileFlags.SaveMergedRanges) != 0)
                foreach (CellRange m in g.MergedRanges)
                    if (!m.IsSingleCell && m.TopRow >= r0 && m.LeftCol >= c0) sh.AddMergedRegion(new CellRangeAddress(m.TopRow - r0, m.BottomRow - r0, m.LeftCol - c0, m.RightCol - c0));
            using (var fs = new FileStream(file, FileMode.Create, FileAccess.Write)) wb.Write(fs);
        }

        public static void LoadExcel(C1FlexGrid g, string file, string sheetName, FileFlags f)
        {
            HSSFWorkbook wb;
            using (var fs = new FileStream(file, FileMode.Open, FileAccess.Read)) wb = new HSSFWorkbook(fs);
            var sh = string.IsNullOrEmpty(sheetName) ? wb.GetSheetAt(0) : wb.GetSheet(sheetName) ?? wb.GetSheetAt(0);
            int rows = sh.LastRowNum + 1, cols = 0;
            if (sh.PhysicalNumberOfRows == 0) rows = 0;
            for (int r = 0; r < rows; r++) { var xr = sh.GetRow(r); if (xr != null) cols = Math.Max(cols, xr.LastCellNum); }
            int r0 = FirstRow(g, f), c0 = FirstCol(g, f);
            Resize(g, rows + r0, cols + c0, r0, c0);
            for (int r = 0; r < rows; r++)
            {
                var xr = sh.GetRow(r);
                if (xr == null) continue;
                if (xr.ZeroHeight) g.Rows[r + r0].Height = 0; else if (g.Rows[r + r0].Height == 0) g.Rows[r + r0].Height = -1;
                for (int c = 0; c < xr.LastCellNum; c++)
                {
                    var cell = xr.GetCell(c);
                    var v = CellValue(cell);
                    if (v != null) g.SetData(r + r0, c + c0, v);
                }
            }
        }

        internal static object CellValue(ICell cell)
        {
            if (cell == null) return null;
            var t = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
            switch (t)
            {
                case CellType.Numeric: return DateUtil.IsCellDateFormatted(cell) ? (object)cell.DateCellValue : cell.NumericCellValue;
                case CellType.Boolean: return cell.BooleanCellValue;
                case CellType.String: var s = cell.StringCellValue; return string.IsNullOrEmpty(s) ? null : s;
                default: return null;
            }
        }

        public static string[] SheetNames(string file)
        {
            using (var fs = new FileStream(file, FileMode.Open, FileAccess.Read))
            {
                var wb = new HSSFWorkbook(fs);
                return Enumerable.Range(0, wb.NumberOfSheets).Select(i => wb.GetSheetName(i)).ToArray();
            }
        }

        // ---- the stand-in's own binary format: "C1FG", version, rows, cols, then each cell as type tag and value
        public static void SaveBinary(C1FlexGrid g, string file, bool custom)
        {
            using (var w = new BinaryWriter(new FileStream(file, FileMode.Create, FileAccess.Write), Encoding.UTF8))
            {
                w.Write("C1FG"); w.Write(1); w.Write(g.Rows.Count); w.Write(g.Cols.Count);
                for (int r = 0; r < g.Rows.Count; r++)
                    for (int c = 0; c < g.Cols.Count; c++)
                    {
                        var v = g.GetData(r, c);
                        // Binary keeps the grid's data as text (read back as strings); CustomBinary keeps the types
                        if (!custom && v != null && !(v is string)) v = Convert.ToString(v, CultureInfo.CurrentCulture);
                        switch (v)
                        {
                            case null: w.Write((byte)0); break;
                            case string s: w.Write((byte)1); w.Write(s); break;
                            case double d: w.Write((byte)2); w.Write(d); break;
                            case int i: w.Write((byte)3); w.Write(i); break;
                            case bool b: w.Write((byte)4); w.Write(b); break;
                            case DateTime dt: w.Write((byte)5); w.Write(dt.ToBinary()); break;
                            case decimal m: w.Write((byte)6); w.Write(m); break;
                            case short sh: w.Write((byte)7); w.Write(sh); break;
                            case float fl: w.Write((byte)8); w.Write(fl); break;
                            case long l: w.Write((byte)9); w.Write(l); break;
                            default: w.Write((byte)1); w.Write(Convert.ToString(v, CultureInfo.CurrentCulture)); break;
                        }
                    }
            }
        }

        public static void LoadBinary(C1FlexGrid g, string file)
        {
            using (var rd = new BinaryReader(new FileStream(file, FileMode.Open, FileAccess.Read), Encoding.UTF8))
            {
                if (rd.ReadString() != "C1FG") throw new IOException("Not a grid file: " + file);
                rd.ReadInt32();
                int rows = rd.ReadInt32(), cols = rd.ReadInt32();
                Resize(g, rows, cols);
                for (int r = 0; r < rows; r++)
                    for (int c = 0; c < cols; c++)
                    {
                        object v;
                        switch (rd.ReadByte())
                        {
                            case 0: v = null; break;
                            case 1: v = rd.ReadString(); break;
                            case 2: v = rd.ReadDouble(); break;
                            case 3: v = rd.ReadInt32(); break;
                            case 4: v = rd.ReadBoolean(); break;
                            case 5: v = DateTime.FromBinary(rd.ReadInt64()); break;
                            case 6: v = rd.ReadDecimal(); break;
                            case 7: v = rd.ReadInt16(); break;
                            case 8: v = rd.ReadSingle(); break;
                            case 9: v = rd.ReadInt64(); break;
                            default: throw new IOException("Damaged grid file: " + file);
                        }
                        if (v != null) g.SetData(r, c, v, false);
                    }
            }
        }

        // ---- XML: <Grid Rows= Cols=><Cell R= C= T=>value</Cell></Grid>
        public static void SaveXml(C1FlexGrid g, string file)
        {
            var root = new XElement("Grid", new XAttribute("Rows", g.Rows.Count), new XAttribute("Cols", g.Cols.Count));
            for (int r = 0; r < g.Rows.Count; r++)
                for (int c = 0; c < g.Cols.Count; c++)
                {
                    var v = g.GetData(r, c);
                    if (v == null) continue;
                    root.Add(new XElement("Cell", new XAttribute("R", r), new XAttribute("C", c), new XAttribute("T", v.GetType().FullName),
                        v is IFormattable fm ? fm.ToString(v is DateTime ? "o" : null, CultureInfo.InvariantCulture) : v.ToString()));
                }
            root.Save(file);
        }

        public static void LoadXml(C1FlexGrid g, string file)
        {
            var root = XElement.Load(file);
            Resize(g, (int)root.Attribute("Rows"), (int)root.Attribute("Cols"));
            foreach (var e in root.Elements("Cell"))
            {
                var t = Type.GetType((string)e.Attribute("T")) ?? typeof(string);
                object v = t == typeof(DateTime) ? DateTime.Parse(e.Value, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind) : Convert.ChangeType(e.Value, t, CultureInfo.InvariantCulture);
                g.SetData((int)e.Attribute("R"), (int)e.Attribute("C"), v, false);
            }
        }
    }
}
