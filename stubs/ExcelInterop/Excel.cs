// Stand-in for Excel itself (a host program; there is no COM): CreateObject("Excel.Application") finds
// this class by its ProgId. It keeps workbooks in NPOI, reads opened .xls/.xlsx files, and writes a
// workbook to its file on SaveAs/Save, or to the temp folder when the program shows Excel. Layout
// settings (fonts, borders, page setup) are kept on the objects; values, column widths and row heights
// go into the file.
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Runtime.InteropServices;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace ExcelStandIn
{
    /// <summary>
    /// Wraps NPOI behind Excel's object names: Application holds the Workbooks list and the active
    /// workbook, and each Workbook owns one NPOI IWorkbook. Sheets, Worksheet and Range objects are
    /// made anew on each access and hold only bounds, plus a Look for a Range. Rows and columns are
    /// 1-based here and shifted to NPOI's 0-based indexes at each call.
    /// </summary>
    [ProgId("Excel.Application")]
    public class Application
    {
        private bool visible;
        public Application() { Workbooks = new Workbooks(this); ActiveWindow = new Window(this); }
        public Workbooks Workbooks { get; }
        public Window ActiveWindow { get; }
        public bool DisplayAlerts { get; set; } = true;
        public bool ScreenUpdating { get; set; } = true;
        public bool UserControl { get; set; }
        public object WindowState { get; set; }
        public string Caption { get; set; } = "Microsoft Excel";
        public Range Selection { get; set; }
        internal Range Clipboard;
        public Range ActiveCell => Selection == null ? null : Selection.At(1, 1);
        public Workbook ActiveWorkbook { get; internal set; }
        public Worksheet ActiveSheet => ActiveWorkbook?.ActiveSheet;
        public Sheets Worksheets => ActiveWorkbook.Worksheets;
        public Sheets Sheets => ActiveWorkbook.Worksheets;
        public Range Cells => ActiveSheet.Cells;
        public Range Columns => ActiveSheet.Columns;
        public Range Rows => ActiveSheet.Rows;
        public Range Range(object cell1, object cell2 = null) => ActiveSheet.Range(cell1, cell2);

        // Showing Excel hands the workbooks to the user: each is written out so the job leaves a file.
        public bool Visible
        {
            get { return visible; }
            set { visible = value; if (value) foreach (Workbook book in Workbooks.List) book.Write(Path.Combine(Path.GetTempPath(), book.Name)); }
        }

        public void Quit() { Workbooks.Close(); }
    }

    public class Workbooks
    {
        private readonly Application app;
        internal readonly List<Workbook> List = new List<Workbook>();
        internal Workbooks(Application app) { this.app = app; }
        public int Count => List.Count;
        public Workbook this[object index] => List[Convert.ToInt32(index) - 1];

        public Workbook Add(object template = null)
        {
            string path = template as string;
            IWorkbook book = string.IsNullOrEmpty(path) ? new HSSFWorkbook() : Load(path);
            if (book.NumberOfSheets == 0) book.CreateSheet("Sheet1");
            return Adopt(new Workbook(app, book, null, "Book" + (List.Count + 1) + (string.IsNullOrEmpty(path) ? ".xls" : Path.GetExtension(path))));
        }

        public Workbook Open(object Filename, object UpdateLinks = null, object ReadOnly = null, object Format = null, object Password = null,
            object WriteResPassword = null, object IgnoreReadOnlyRecommended = null, object Origin = null, object Delimiter = null,
            object Editable = null, object Notify = null, object Converter = null, object AddToMru = null, object Local = null, object CorruptLoad = null)
        {
            // Only Filename is used; ReadOnly, Password, Format and the other arguments are
            // ignored, unlike in Excel.
            string path = Convert.ToString(Filename);
            return Adopt(new Workbook(app, Load(path), path, Path.GetFileName(path.Replace('\\', '/'))));
        }

        public void Close() { List.Clear(); app.ActiveWorkbook = null; app.Selection = null; }

        private Workbook Adopt(Workbook book) { List.Add(book); app.ActiveWorkbook = book; return book; }

        private static IWorkbook Load(string path)
        {
            path = path.Replace('\\', Path.DirectorySeparatorChar);
            using (var stream = new FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                return WorkbookFactory.Create(stream);
        }
    }

    public class Workbook
    {
        private readonly Application app;
        internal readonly IWorkbook Book;
        private readonly Dictionary<string, ICellStyle> styles = new Dictionary<string, ICellStyle>();
        internal Workbook(Application app, IWorkbook book, string fullName, string name)
        {
            this.app = app; Book = book; FullName = fullName; Name = name;
            Worksheets = new Sheets(this);
            ActiveSheet = Worksheets[1];
        }
        public Application Application => app;
        public string FullName { get; private set; }
        public string Name { get; private set; }
        public Sheets Worksheets { get; }
        public Sheets Sheets => Worksheets;
        public Worksheet ActiveSheet { get; internal set; }
        public bool Saved { get; set; }

        public void Save() { Write(FullName ?? Path.Combine(Path.GetTempPath(), Name)); }

        public void SaveAs(object Filename = null, object FileFormat = null, object Password = null, object WriteResPassword = null,
            object ReadOnlyRecommended = null, object CreateBackup = null, object AccessMode = null, object ConflictResolution = null,
            object AddToMru = null, object TextCodepage = null, object TextVisualLayout = null, object Local = null)
        {
            string path = Convert.ToString(Filename);
            // FileFormat is ignored: the bytes keep the NPOI book's own format, .xls or .xlsx as
            // created or loaded, whatever the extension, where Excel converts to the format asked
            // for.
            Write(path);
            FullName = path;
            Name = Path.GetFileName(path.Replace('\\', '/'));
        }

        public void Close(object SaveChanges = null, object Filename = null, object RouteWorkbook = null)
        {
            if (SaveChanges is bool save && save) { if (Filename != null) SaveAs(Filename); else Save(); }
            app.Workbooks.List.Remove(this);
            if (app.ActiveWorkbook == this) app.ActiveWorkbook = app.Workbooks.List.Count > 0 ? app.Workbooks.List[0] : null;
        }

        // No printer is driven from here; printing leaves the workbook's file instead.
        public void PrintOutEx(object From = null, object To = null, object Copies = null, object Preview = null, object ActivePrinter = null,
            object PrintToFile = null, object Collate = null, object PrToFileName = null, object IgnorePrintAreas = null)
        {
            Write(Path.Combine(Path.GetTempPath(), Name));
        }

        public void PrintOut(object From = null, object To = null, object Copies = null) { PrintOutEx(From, To, Copies); }

        internal void Write(string path)
        {
            path = path.Replace('\\', Path.DirectorySeparatorChar);
            using (var stream = new FileStream(path, FileMode.Create, FileAccess.Write)) Book.Write(stream);
            Saved = true;
        }

        // One cell style per distinct look, since .xls files hold a limited number of styles.
        internal ICellStyle Style(bool bold, double size, string font, int align, string format)
        {
            string key = bold + "|" + size + "|" + font + "|" + align + "|" + format;
            if (styles.TryGetValue(key, out ICellStyle style)) return style;
            style = Book.CreateCellStyle();
            IFont f = Book.CreateFont();
            f.IsBold = bold;
            if (size > 0) f.FontHeightInPoints = size;
            if (!string.IsNullOrEmpty(font)) f.FontName = font;
            style.SetFont(f);
            if (align == -4108) style.Alignment = HorizontalAlignment.Center;
            else if (align == -4131) style.Alignment = HorizontalAlignment.Left;
            else if (align == -4152) style.Alignment = HorizontalAlignment.Right;
            if (!string.IsNullOrEmpty(format)) style.DataFormat = Book.CreateDataFormat().GetFormat(format);
            styles[key] = style;
            return style;
        }
    }

    public class Sheets
    {
        private readonly Workbook book;
        internal Sheets(Workbook book) { this.book = book; }
        public int Count => book.Book.NumberOfSheets;

        public Worksheet this[object index]
        {
            get
            {
            ISheet sheet = index is string name ? book.Book.GetSheet(name) : book.Book.GetSheetAt(Convert.ToInt32(index) - 1);
            if (sheet == null) throw new ArgumentException("No sheet " + index);
            return new Worksheet(book, sheet);
            }
        }

        /// <summary>
        /// Before, After, Count and Type are ignored: one sheet is always appended at the end,
        /// where Excel puts a new sheet before the active one by default.
        /// </summary>
        public Worksheet Add(object Before = null, object After = null, object Count = null, object Type = null)
        {
            var sheet = new Worksheet(book, book.Book.CreateSheet("Sheet" + (this.Count + 1)));
            sheet.Activate();
            return sheet;
        }
    }

    public class Worksheet
    {
        internal readonly Workbook Book;
        internal readonly ISheet Sheet;
        internal Worksheet(Workbook book, ISheet sheet) { Book = book; Sheet = sheet; PageSetup = new PageSetup(sheet); }
        public PageSetup PageSetup { get; }
        public string Name { get { return Sheet.SheetName; } set { Book.Book.SetSheetName(Book.Book.GetSheetIndex(Sheet), value); } }
        /// <summary>
        /// The grid is the .xls one, 65536 rows by 256 columns, even for an .xlsx book, which in
        /// Excel has 1048576 rows and 16384 columns.
        /// </summary>
        public Range Cells => new Range(this, 1, 1, 65536, 256);
        public Range Columns => Cells.Columns;
        public Range Rows => Cells.Rows;

        public Range UsedRange
        {
            get
            {
                // The used range always starts at A1 here; Excel's starts at the first used cell.
                int lastColumn = 1;
                for (int r = 0; r <= Sheet.LastRowNum; r++)
                    if (Sheet.GetRow(r) != null) lastColumn = Math.Max(lastColumn, Sheet.GetRow(r).LastCellNum);
                return new Range(this, 1, 1, Sheet.LastRowNum + 1, lastColumn);
            }
        }

        public void Activate() { Book.ActiveSheet = this; Book.Application.ActiveWorkbook = Book; Book.Book.SetActiveSheet(Book.Book.GetSheetIndex(Sheet)); }
        public void Select(object Replace = null) { Activate(); }

        public Range Range(object cell1, object cell2 = null)
        {
            Range first = cell1 as Range ?? Parse(Convert.ToString(cell1));
            if (cell2 == null || cell2 == System.Type.Missing) return first;
            Range last = cell2 as Range ?? Parse(Convert.ToString(cell2));
            return new Range(this, Math.Min(first.Row, last.Row), Math.Min(first.Column, last.Column), Math.Max(first.LastRow, last.LastRow), Math.Max(first.LastColumn, last.LastColumn));
        }

        // "A1", "A1:C5", "A:C" (whole columns) or "3:5" (whole rows).
        internal Range Parse(string address)
        {
            string[] parts = address.Replace("$", "").ToUpperInvariant().Split(':');
            int[] a = Cell(parts[0]), b = Cell(parts[parts.Length - 1]);
            return new Range(this, a[0] == 0 ? 1 : a[0], a[1] == 0 ? 1 : a[1], b[0] == 0 ? 65536 : b[0], b[1] == 0 ? 256 : b[1]);
        }

        private static int[] Cell(string text)
        {
            int column = 0, row = 0;
            foreach (char c in text.Trim())
                if (char.IsLetter(c)) column = column * 26 + (c - 'A' + 1);
                else if (char.IsDigit(c)) row = row * 10 + (c - '0');
            return new[] { row, column };
        }

        internal ICell GetCell(int row, int column, bool create)
        {
            IRow r = Sheet.GetRow(row - 1) ?? (create ? Sheet.CreateRow(row - 1) : null);
            return r == null ? null : r.GetCell(column - 1) ?? (create ? r.CreateCell(column - 1) : null);
        }
    }

    public class PageSetup
    {
        private readonly ISheet sheet;
        internal PageSetup(ISheet sheet) { this.sheet = sheet; }
        public string LeftFooter { get { return sheet.Footer.Left; } set { sheet.Footer.Left = value; } }
        public string CenterFooter { get { return sheet.Footer.Center; } set { sheet.Footer.Center = value; } }
        public string RightFooter { get { return sheet.Footer.Right; } set { sheet.Footer.Right = value; } }
        public object Orientation { get { return sheet.PrintSetup.Landscape ? 2 : 1; } set { sheet.PrintSetup.Landscape = Convert.ToInt32(value) == 2; } }
        public object Zoom { get; set; }
        public object PrintTitleRows { get; set; }
    }

    public class Window
    {
        private readonly Application app;
        internal Window(Application app) { this.app = app; }
        public Window SelectedSheets => this;
        public PageBreaks HPageBreaks => new PageBreaks(app);
        public object Zoom { get; set; }

        // Freezes the panes above and left of the selected cell, as Excel does.
        public bool FreezePanes
        {
            get; set;
        }
    }

    public class PageBreaks
    {
        private readonly Application app;
        internal PageBreaks(Application app) { this.app = app; }
        public void Add(object Before) { var cell = (Range)Before; if (cell.Row > 1) cell.Sheet.Sheet.SetRowBreak(cell.Row - 2); }
    }

    public class Font
    {
        private readonly Range range;
        internal Font(Range range) { this.range = range; }
        public bool Bold { get { return range.Look.Bold; } set { range.Look.Bold = value; range.Restyle(); } }
        public double Size { get { return range.Look.Size; } set { range.Look.Size = value; range.Restyle(); } }
        public string Name { get { return range.Look.Font; } set { range.Look.Font = value; range.Restyle(); } }
        public object ColorIndex { get; set; }
        public object Color { get; set; }
        public bool Italic { get; set; }
        public object Underline { get; set; }
    }

    public class Border
    {
        public object LineStyle { get; set; }
        public object Weight { get; set; }
        public object ColorIndex { get; set; }
    }

    public class Borders
    {
        private readonly Dictionary<int, Border> edges = new Dictionary<int, Border>();
        public Border this[object index]
        {
            get
            {
            int key = Convert.ToInt32(index);
            if (!edges.TryGetValue(key, out Border border)) edges[key] = border = new Border();
            return border;
            }
        }
        public object LineStyle { get; set; }
        public object Weight { get; set; }
    }

    public class Interior
    {
        public object ColorIndex { get; set; }
        public object Color { get; set; }
        public object Pattern { get; set; }
    }

    internal class Look { public bool Bold; public double Size; public string Font; public int Align; public string Format; }

    public class Range
    {
        internal readonly Worksheet Sheet;
        internal readonly int Row, Column, LastRow, LastColumn;
        /// <summary>
        /// Each Range starts with an empty Look, so Font and format getters read this object, not
        /// the cells, and each setter restyles the cells from this Look alone: Bold set through one
        /// Range and Size through another leaves the cells not bold, where Excel changes one
        /// property only.
        /// </summary>
        internal readonly Look Look = new Look();
        private readonly char kind; // 'C'ells, 'R'ows or c'O'lumns: what Count and Item(n) count
        internal Range(Worksheet sheet, int row, int column, int lastRow, int lastColumn, char kind = 'C')
        {
            Sheet = sheet; Row = row; Column = column; LastRow = lastRow; LastColumn = lastColumn; this.kind = kind;
            Font = new Font(this);
        }
        public Font Font { get; }
        public Borders Borders { get; } = new Borders();
        public Interior Interior { get; } = new Interior();
        public object VerticalAlignment { get; set; }
        public object WrapText { get; set; }
        public object MergeCells { get; set; }
        public object PageBreak { get; set; }
        public int Count => kind == 'R' ? LastRow - Row + 1 : kind == 'O' ? LastColumn - Column + 1 : (LastRow - Row + 1) * (LastColumn - Column + 1);
        public Range Columns => new Range(Sheet, Row, Column, LastRow, LastColumn, 'O');
        public Range Rows => new Range(Sheet, Row, Column, LastRow, LastColumn, 'R');
        public Range EntireColumn => new Range(Sheet, 1, Column, 65536, LastColumn);
        public Range EntireRow => new Range(Sheet, Row, 1, LastRow, 256);
        /// <summary>
        /// Excel's Address gives absolute references such as $A$1:$C$5 by default; this gives
        /// A1:C5.
        /// </summary>
        public string Address => Name(Column) + Row + (Count > 1 ? ":" + Name(LastColumn) + LastRow : "");

        // Cells(row, column), relative to this range; Cells(n) counts along the rows.
        public object this[object row, object column = null]
        {
            get { return At(row, column); }
            set { At(row, column).Value = value is Range range ? range.Value : value; }
        }

        internal Range At(object row, object column)
        {
            {
                if (column == null && row is string address) return Sheet.Parse(kind == 'O' && !address.Contains(":") ? address + ":" + address : address);
                // Cells(n) with one number goes down the first column here, so
                // Range("A1:C3").Cells(2) is A2; Excel counts across each row first, giving B1.
                int r = Convert.ToInt32(row), c = column == null ? 1 : column is string name ? Sheet.Parse(name + "1").Column : Convert.ToInt32(column);
                if (column == null && kind == 'O') return new Range(Sheet, Row, Column + r - 1, LastRow, Column + r - 1);
                if (column == null && kind == 'R') return new Range(Sheet, Row + r - 1, Column, Row + r - 1, LastColumn);
                return new Range(Sheet, Row + r - 1, Column + c - 1, Row + r - 1, Column + c - 1);
            }
        }

        public object Value
        {
            get
            {
                // Only the top-left cell is read, even for a multi-cell range, where Excel returns
                // a two-dimensional array.
                ICell cell = Sheet.GetCell(Row, Column, false);
                if (cell == null) return null;
                switch (cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType)
                {
                    case CellType.Numeric: return cell.NumericCellValue;
                    case CellType.Boolean: return cell.BooleanCellValue;
                    case CellType.Blank: return null;
                    default: return cell.StringCellValue;
                }
            }
            set
            {
                // One value is written to every cell of the range; an array, unlike in Excel, is
                // not spread over the cells but stored as its ToString text.
                for (int r = Row; r <= Math.Min(LastRow, Row + 65535); r++)
                    for (int c = Column; c <= LastColumn; c++)
                    {
                        ICell cell = Sheet.GetCell(r, c, true);
                        if (value == null || value is DBNull) cell.SetCellType(CellType.Blank);
                        else if (value is bool b) cell.SetCellValue(b);
                        else if (value is DateTime d) cell.SetCellValue(d);
                        else if (value is string s) { if (s.StartsWith("=")) cell.SetCellFormula(s.Substring(1)); else cell.SetCellValue(s); }
                        else if (value is IConvertible) cell.SetCellValue(Convert.ToDouble(value));
                        else cell.SetCellValue(value.ToString());
                    }
            }
        }

        public object Value2 { get { return Value; } set { Value = value; } }
        /// <summary>
        /// Formula and FormulaR1C1 read back the value, not the formula text Excel gives, and
        /// FormulaR1C1 text reaches NPOI as if in A1 style.
        /// </summary>
        public object Formula { get { return Value; } set { Value = value; } }
        public object FormulaR1C1 { get { return Value; } set { Value = value; } }
        public string Text => Convert.ToString(Value);

        public object HorizontalAlignment { get { return Look.Align; } set { Look.Align = Convert.ToInt32(value); Restyle(); } }
        public object NumberFormatLocal { get { return Look.Format; } set { Look.Format = Convert.ToString(value); Restyle(); } }
        public object NumberFormat { get { return Look.Format; } set { Look.Format = Convert.ToString(value); Restyle(); } }

        public object ColumnWidth
        {
            get { return Sheet.Sheet.GetColumnWidth(Column - 1) / 256.0; }
            set { for (int c = Column; c <= LastColumn; c++) Sheet.Sheet.SetColumnWidth(c - 1, (int)(Convert.ToDouble(value) * 256)); }
        }

        public object RowHeight
        {
            get { return Sheet.Sheet.GetRow(Row - 1)?.HeightInPoints ?? Sheet.Sheet.DefaultRowHeightInPoints; }
            set { for (int r = Row; r <= Math.Min(LastRow, Sheet.Sheet.LastRowNum + 1); r++) (Sheet.Sheet.GetRow(r - 1) ?? Sheet.Sheet.CreateRow(r - 1)).HeightInPoints = (float)Convert.ToDouble(value); }
        }

        // Applies the look to the cells that exist in this range (a whole-column range stops at the last row).
        internal void Restyle()
        {
            ICellStyle style = Sheet.Book.Style(Look.Bold, Look.Size, Look.Font, Look.Align, Look.Format);
            for (int r = Row; r <= Math.Min(LastRow, Sheet.Sheet.LastRowNum + 1); r++)
                for (int c = Column; c <= Math.Min(LastColumn, 256); c++)
                {
                    ICell cell = Sheet.GetCell(r, c, LastRow == Row);
                    if (cell != null) cell.CellStyle = style;
                }
        }

        public Range Select() { Sheet.Activate(); Sheet.Book.Application.Selection = this; return this; }
        public Range Activate() => Select();
        public void AutoFit() { for (int c = Column; c <= Math.Min(LastColumn, 256); c++) Sheet.Sheet.AutoSizeColumn(c - 1); }
        public void Merge() { Sheet.Sheet.AddMergedRegion(new CellRangeAddress(Row - 1, LastRow - 1, Column - 1, LastColumn - 1)); }
        /// <summary>
        /// Copy only remembers the range for a later Insert; a Destination is ignored, where Excel
        /// pastes there at once.
        /// </summary>
        public void Copy(object Destination = null) { Sheet.Book.Application.Clipboard = this; }
        public void ClearContents() { Value = null; }

        // Whole rows shift the rows below up; whole columns shift the columns to the right left.
        public void Delete(object Shift = null)
        {
            ISheet s = Sheet.Sheet;
            // A range that is neither whole columns nor whole rows with used rows after them is
            // only cleared, with Shift ignored; Excel shifts the following cells up or left.
            if (LastRow == 65536)
            {
                int width = LastColumn - Column + 1;
                for (int r = 0; r <= s.LastRowNum; r++)
                {
                    IRow row = s.GetRow(r);
                    if (row == null) continue;
                    for (int c = Column - 1; c < Math.Max((int)row.LastCellNum, Column - 1); c++)
                    {
                        ICell from = c + width < 256 ? row.GetCell(c + width) : null, to = row.GetCell(c);
                        if (to != null) row.RemoveCell(to);
                        if (from != null) CopyCell(from, row.CreateCell(c));
                    }
                }
            }
            else if (LastColumn == 256 && LastRow < s.LastRowNum + 1)
                s.ShiftRows(LastRow, s.LastRowNum, Row - LastRow - 1);
            else Value = null;
        }

        // Inserts empty rows above this range (Shift:=xlDown); the clipboard's values go in when copied.
        public void Insert(object Shift = null, object CopyOrigin = null)
        {
            ISheet s = Sheet.Sheet;
            int count = LastRow - Row + 1;
            if (Row - 1 <= s.LastRowNum) s.ShiftRows(Row - 1, s.LastRowNum, count);
            Range source = Sheet.Book.Application.Clipboard;
            if (source == null) return;
            for (int r = 0; r < Math.Min(count, source.LastRow - source.Row + 1); r++)
                for (int c = source.Column; c <= Math.Min(source.LastColumn, 256); c++)
                {
                    ICell from = source.Sheet.GetCell(source.Row + r + (source.Row >= Row ? count : 0), c, false);
                    if (from != null) CopyCell(from, Sheet.GetCell(Row + r, c, true));
                }
        }

        private static void CopyCell(ICell from, ICell to)
        {
            to.CellStyle = from.CellStyle;
            switch (from.CellType)
            {
                case CellType.Numeric: to.SetCellValue(from.NumericCellValue); break;
                case CellType.Boolean: to.SetCellValue(from.BooleanCellValue); break;
                case CellType.Formula: to.SetCellFormula(from.CellFormula); break;
                case CellType.String: to.SetCellValue(from.StringCellValue); break;
            }
        }

        private static string Name(int column) => column <= 26 ? ((char)('A' + column - 1)).ToString() : Name((column - 1) / 26) + (char)('A' + (column - 1) % 26);
    }
}
