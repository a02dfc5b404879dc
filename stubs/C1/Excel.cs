// Stand-in for the ComponentOne Excel library (C1.C1Excel), written from the parts' callers: a book of
// sheets read from and written to .xls through NPOI.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace C1.C1Excel
{
    public enum XlPageSize { Letter = 1, A3 = 8, A4 = 9, A5 = 11, Legal = 5 }

    public class C1XLBook : Component
    {
        internal HSSFWorkbook Workbook = new HSSFWorkbook();
        public C1XLBook() { Sheets = new XLSheetCollection(this); Workbook.CreateSheet("Sheet1"); }
        public XLSheetCollection Sheets { get; }
        public void Load(string fileName) { using (var fs = new FileStream(fileName, FileMode.Open, FileAccess.Read)) Workbook = new HSSFWorkbook(fs); }
        /// <summary>
        /// fillSheets is ignored in this stub and every sheet's cells are read, whereas C1Excel
        /// reads only the sheet names when it is false.
        /// </summary>
        public void Load(string fileName, bool fillSheets) => Load(fileName);
        public void Save(string fileName) { using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write)) Workbook.Write(fs); }
        public void Clear() { Workbook = new HSSFWorkbook(); Workbook.CreateSheet("Sheet1"); }
    }

    public class XLSheetCollection : IEnumerable
    {
        private readonly C1XLBook _book;
        internal XLSheetCollection(C1XLBook b) { _book = b; }
        public int Count => _book.Workbook.NumberOfSheets;
        public XLSheet this[int i] => new XLSheet(_book.Workbook.GetSheetAt(i));
        public XLSheet this[string name] { get { var s = _book.Workbook.GetSheet(name); return s == null ? null : new XLSheet(s); } }
        public XLSheet Add(string name) => new XLSheet(_book.Workbook.CreateSheet(name));
        public XLSheet Add() => new XLSheet(_book.Workbook.CreateSheet());
        public IEnumerator GetEnumerator() { for (int i = 0; i < Count; i++) yield return this[i]; }
    }

    public class XLSheet
    {
        internal ISheet Sheet;
        internal XLSheet(ISheet s) { Sheet = s; Rows = new XLRowCollection(this); Columns = new XLColumnCollection(this); PrintSettings = new XLPrintSettings(s); }
        public string Name { get => Sheet.SheetName; set => Sheet.Workbook.SetSheetName(Sheet.Workbook.GetSheetIndex(Sheet), value); }
        public XLRowCollection Rows { get; }
        public XLColumnCollection Columns { get; }
        public XLPrintSettings PrintSettings { get; }
        public XLCell this[int row, int col] => GetCell(row, col);
        public XLCell GetCell(int row, int col)
        {
            var r = Sheet.GetRow(row) ?? Sheet.CreateRow(row);
            return new XLCell(r.GetCell(col) ?? r.CreateCell(col));
        }
    }

    public class XLRowCollection
    {
        private readonly XLSheet _s;
        internal XLRowCollection(XLSheet s) { _s = s; }
        public int Count => _s.Sheet.PhysicalNumberOfRows == 0 ? 0 : _s.Sheet.LastRowNum + 1;
        private int _frozen;
        public int Frozen { get => _frozen; set { _frozen = value; _s.Sheet.CreateFreezePane(0, value); } }
        public XLRow this[int i] => new XLRow(_s.Sheet.GetRow(i) ?? _s.Sheet.CreateRow(i));
    }
    public class XLRow
    {
        private readonly IRow _r;
        internal XLRow(IRow r) { _r = r; }
        public int Height { get => _r.Height; set => _r.Height = (short)value; }
        public bool Visible { get => !_r.ZeroHeight; set => _r.ZeroHeight = !value; }
    }
    public class XLColumnCollection
    {
        private readonly XLSheet _s;
        internal XLColumnCollection(XLSheet s) { _s = s; }
        public XLColumn this[int i] => new XLColumn(_s.Sheet, i);
        /// <summary>
        /// Stored only: no columns are frozen in the sheet, unlike Rows.Frozen here and unlike
        /// C1Excel, which freezes them.
        /// </summary>
        public int Frozen { get; set; }
    }
    public class XLColumn
    {
        private readonly ISheet _s; private readonly int _i;
        internal XLColumn(ISheet s, int i) { _s = s; _i = i; }
        public int Width { get => _s.GetColumnWidth(_i); set => _s.SetColumnWidth(_i, value); }
        public bool Visible { get => !_s.IsColumnHidden(_i); set => _s.SetColumnHidden(_i, !value); }
    }

    public class XLCell
    {
        private readonly ICell _c;
        internal XLCell(ICell c) { _c = c; }
        public object Value
        {
            get => C1.Win.C1FlexGrid.GridFiles.CellValue(_c);
            set
            {
                switch (value)
                {
                    case null: _c.SetCellType(CellType.Blank); break;
                    case bool b: _c.SetCellValue(b); break;
                    case DateTime d: _c.SetCellValue(d); break;
                    case string s: _c.SetCellValue(s); break;
                    default: _c.SetCellValue(Convert.ToDouble(value)); break;
                }
            }
        }
        public string Text => Convert.ToString(Value);
        /// <summary>
        /// Stored only: this stub never writes a cell's style into the file, whereas C1Excel saves
        /// its font, format, colours and wrapping.
        /// </summary>
        public XLStyle Style { get; set; }
    }

    public class XLStyle
    {
        public XLStyle(C1XLBook book) { }
        public System.Drawing.Font Font { get; set; }
        public string Format { get; set; }
        public System.Drawing.Color BackColor { get; set; }
        public System.Drawing.Color ForeColor { get; set; }
        public bool WordWrap { get; set; }
    }

    public class XLPrintSettings
    {
        private readonly ISheet _s;
        internal XLPrintSettings(ISheet s) { _s = s; }
        public bool Landscape { get => _s.PrintSetup.Landscape; set => _s.PrintSetup.Landscape = value; }
        public double MarginTop { get => _s.GetMargin(MarginType.TopMargin); set => _s.SetMargin(MarginType.TopMargin, value); }
        public double MarginBottom { get => _s.GetMargin(MarginType.BottomMargin); set => _s.SetMargin(MarginType.BottomMargin, value); }
        public double MarginLeft { get => _s.GetMargin(MarginType.LeftMargin); set => _s.SetMargin(MarginType.LeftMargin, value); }
        public double MarginRight { get => _s.GetMargin(MarginType.RightMargin); set => _s.SetMargin(MarginType.RightMargin, value); }
        public double MarginHeader { get => _s.GetMargin(MarginType.HeaderMargin); set => _s.SetMargin(MarginType.HeaderMargin, value); }
        public double MarginFooter { get => _s.GetMargin(MarginType.FooterMargin); set => _s.SetMargin(MarginType.FooterMargin, value); }
        public string Header { get => _s.Header.Center; set => _s.Header.Center = value ?? ""; }
        public string Footer { get => _s.Footer.Center; set => _s.Footer.Center = value ?? ""; }
        public XlPageSize PaperKind { get => (XlPageSize)_s.PrintSetup.PaperSize; set => _s.PrintSetup.PaperSize = (short)value; }
        /// <summary>
        /// Stored only, with no effect on the saved page setup, unlike C1Excel, where it chooses
        /// between the scaling factor and fitting to pages.
        /// </summary>
        public bool AutoScale { get; set; }
        public int ScalingFactor { get => _s.PrintSetup.Scale; set => _s.PrintSetup.Scale = (short)value; }
        public int FitPagesAcross { get => _s.PrintSetup.FitWidth; set => _s.PrintSetup.FitWidth = (short)value; }
        public int FitPagesDown { get => _s.PrintSetup.FitHeight; set => _s.PrintSetup.FitHeight = (short)value; }
        public bool CenterHorizontal { get => _s.HorizontallyCenter; set => _s.HorizontallyCenter = value; }
        public bool PrintGridlines { get => _s.IsPrintGridlines; set => _s.IsPrintGridlines = value; }
    }
}
