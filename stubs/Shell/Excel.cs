// Stand-in for Excel's COM automation (Microsoft.Office.Interop.Excel), which can't be had here:
// the workbooks themselves are opened, read, written and saved with the NuGet package NPOI (.xls
// and .xlsx). Formatting members take effect where NPOI has them and are otherwise accepted.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;
using NPOI.XSSF.UserModel;

namespace Microsoft.Office.Interop.Excel
{
    /// <summary>
    /// Workbooks loads a file or template through NPOI, and Track makes the book's active sheet the
    /// window's sheet that ApplicationClass.Cells and FreezePanes act on. Sheets, Worksheet and
    /// Range are wrappers over the NPOI book, a sheet and 0-based cell bounds, and they are made
    /// anew on each access, so only what is written to cells outlives them.
    /// </summary>
    public enum XlFileFormat { xlAddIn = 18, xlWorkbookNormal = -4143, xlExcel8 = 56, xlOpenXMLWorkbook = 51 }
    public enum XlSaveAsAccessMode { xlNoChange = 1, xlShared = 2, xlExclusive = 3 }
    public enum XlVAlign { xlVAlignTop = -4160, xlVAlignCenter = -4108, xlVAlignBottom = -4107 }
    public enum XlHAlign { xlHAlignLeft = -4131, xlHAlignCenter = -4108, xlHAlignRight = -4152 }
    public enum XlLineStyle { xlContinuous = 1, xlLineStyleNone = -4142 }
    public enum XlBorderWeight { xlThin = 2, xlMedium = -4138, xlThick = 4 }
    public enum XlColorIndex { xlColorIndexAutomatic = -4105, xlColorIndexNone = -4142 }
    public enum XlDeleteShiftDirection { xlShiftUp = -4162, xlShiftToLeft = -4159 }

    public interface _Application
    {
        Workbooks Workbooks { get; }
        Application Application { get; }
        Window ActiveWindow { get; }
        Range Cells { get; }
        bool Visible { get; set; }
        bool DisplayAlerts { get; set; }
        void Quit();
    }
    public interface _Workbook { void Close(object saveChanges, object fileName, object routeWorkbook); }

    /// <summary>The application as the forms name it; "new Application()" makes an ApplicationClass.</summary>
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("000208D5-0000-0000-C000-000000000046"),
     System.Runtime.InteropServices.CoClass(typeof(ApplicationClass))]
    public interface Application : _Application { }

    public class ApplicationClass : Application
    {
        public ApplicationClass() { Workbooks = new Workbooks(this); }
        public Workbooks Workbooks { get; }
        public Application Application { get { return this; } }
        public bool Visible { get; set; }
        public bool DisplayAlerts { get; set; } = true;
        public bool ScreenUpdating { get; set; } = true;
        public Window ActiveWindow { get; } = new Window();
        /// <summary>The active sheet's cells.</summary>
        public Range Cells { get { return ActiveWindow.Sheet.Cells; } }
        /// <summary>
        /// Quit only forgets the workbooks, with nothing saved or closed, where Excel closes them
        /// and exits.
        /// </summary>
        public void Quit() { Workbooks.Close(); }
    }

    public class Window
    {
        public int SplitRow { get; set; }
        public int SplitColumn { get; set; }
        /// <summary>Freezes the active sheet at SplitRow and SplitColumn.</summary>
        public bool FreezePanes
        {
            // Setting false does nothing, where Excel unfreezes the panes; the getter tells only
            // whether a sheet is active.
            get { return Sheet != null; }
            set { if (value && Sheet != null) Sheet.Sheet.CreateFreezePane(SplitColumn, SplitRow); }
        }
        internal Worksheet Sheet;
    }

    public class Workbooks
    {
        readonly Application app;
        readonly List<Workbook> open = new List<Workbook>();
        internal Workbooks(Application app) { this.app = app; }

        public Workbook Open(string fileName, object updateLinks = null, object readOnly = null, object format = null, object password = null,
            object writeResPassword = null, object ignoreReadOnlyRecommended = null, object origin = null, object delimiter = null,
            object editable = null, object notify = null, object converter = null, object addToMru = null, object local = null, object corruptLoad = null)
        {
            return Track(new Workbook(app, Load(fileName), fileName));
        }

        /// <summary>A new workbook, or a copy of the template file when one is named.</summary>
        public Workbook Add(object template = null)
        {
            var path = template as string;
            if (!string.IsNullOrEmpty(path) && File.Exists(path))
                return Track(new Workbook(app, Load(path), null));
            var book = new HSSFWorkbook();
            book.CreateSheet("Sheet1");
            return Track(new Workbook(app, book, null));
        }

        /// <summary>An .xls or .xlsx workbook, or an XML Spreadsheet 2003 file (its cells, sheets and merges).</summary>
        static IWorkbook Load(string path)
        {
            if (!File.ReadAllText(path).TrimStart().StartsWith("<?xml"))
                using (var stream = File.OpenRead(path)) return WorkbookFactory.Create(stream);
            System.Xml.Linq.XNamespace ss = "urn:schemas-microsoft-com:office:spreadsheet";
            var book = new HSSFWorkbook();
            foreach (var worksheet in System.Xml.Linq.XDocument.Load(path).Root.Elements(ss + "Worksheet"))
            {
                var sheet = book.CreateSheet((string)worksheet.Attribute(ss + "Name") ?? "Sheet" + (book.NumberOfSheets + 1));
                int r = -1;
                foreach (var row in System.Xml.Linq.Extensions.Elements(worksheet.Elements(ss + "Table"), ss + "Row"))
                {
                    r = row.Attribute(ss + "Index") != null ? (int)row.Attribute(ss + "Index") - 1 : r + 1;
                    var target = sheet.CreateRow(r);
                    int c = -1;
                    foreach (var cell in row.Elements(ss + "Cell"))
                    {
                        c = cell.Attribute(ss + "Index") != null ? (int)cell.Attribute(ss + "Index") - 1 : c + 1;
                        var data = cell.Element(ss + "Data");
                        var created = target.CreateCell(c);
                        double number;
                        // Boolean and DateTime data stay text here, where Excel reads them as
                        // logical and date values.
                        if (data != null && (string)data.Attribute(ss + "Type") == "Number" && double.TryParse(data.Value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out number))
                            created.SetCellValue(number);
                        else if (data != null) created.SetCellValue(data.Value);
                        int across = (int?)cell.Attribute(ss + "MergeAcross") ?? 0, down = (int?)cell.Attribute(ss + "MergeDown") ?? 0;
                        if (across > 0 || down > 0) sheet.AddMergedRegion(new CellRangeAddress(r, r + down, c, c + across));
                        c += across;
                    }
                }
            }
            if (book.NumberOfSheets == 0) book.CreateSheet("Sheet1");
            return book;
        }

        Workbook Track(Workbook book) { open.Add(book); app.ActiveWindow.Sheet = (Worksheet)book.ActiveSheet; return book; }
        public void Close() { open.Clear(); }
    }

    public class Workbook : _Workbook
    {
        internal readonly IWorkbook Book;
        readonly Application app;
        string path;
        internal Workbook(Application app, IWorkbook book, string path)
        {
            this.app = app; Book = book; this.path = path;
            Worksheets = new Sheets(this);
        }
        public Application Application { get { return app; } }
        public Sheets Worksheets { get; }
        public Sheets Sheets { get { return Worksheets; } }
        public object ActiveSheet { get { return Worksheets[Book.ActiveSheetIndex + 1]; } }
        public bool Saved { get; set; }

        public void SaveAs(object fileName, object fileFormat = null, object password = null, object writeResPassword = null,
            object readOnlyRecommended = null, object createBackup = null, XlSaveAsAccessMode accessMode = XlSaveAsAccessMode.xlNoChange,
            object conflictResolution = null, object addToMru = null, object textCodepage = null, object textVisualLayout = null, object local = null)
        {
            // fileFormat is ignored: the book keeps the format it was loaded or made in, where
            // Excel converts it.
            path = Convert.ToString(fileName);
            Save();
        }

        public void Save()
        {
            using (var stream = File.Create(path)) Book.Write(stream);
            Saved = true;
        }

        public void Close(object saveChanges = null, object fileName = null, object routeWorkbook = null)
        {
            // The book stays in Workbooks and, unless saveChanges is true, nothing is saved or
            // asked, where Excel may prompt.
            if (saveChanges is bool && (bool)saveChanges) { if (fileName != null) path = Convert.ToString(fileName); Save(); }
        }
    }

    public class Sheets : IEnumerable<Worksheet>
    {
        readonly Workbook book;
        internal Sheets(Workbook book) { this.book = book; }
        public int Count { get { return book.Book.NumberOfSheets; } }

        /// <summary>A sheet by its 1-based index or its name.</summary>
        public object this[object index]
        {
            get
            {
                // An unknown name gives null here, where Excel throws.
                var sheet = index is string ? book.Book.GetSheet((string)index) : book.Book.GetSheetAt(Convert.ToInt32(index) - 1);
                return sheet == null ? null : new Worksheet(book, sheet);
            }
        }

        /// <summary>A new sheet after <paramref name="after"/> (else at the end).</summary>
        public object Add(object before = null, object after = null, object count = null, object type = null)
        {
            // count and type are ignored, and with neither before nor after Excel would put the
            // sheet before the active one.
            var sheet = book.Book.CreateSheet();
            var at = after as Worksheet;
            if (at != null) book.Book.SetSheetOrder(sheet.SheetName, book.Book.GetSheetIndex(at.Sheet) + 1);
            var bef = before as Worksheet;
            if (bef != null) book.Book.SetSheetOrder(sheet.SheetName, book.Book.GetSheetIndex(bef.Sheet));
            book.Book.SetActiveSheet(book.Book.GetSheetIndex(sheet));
            var ws = new Worksheet(book, sheet);
            book.Application.ActiveWindow.Sheet = ws;
            return ws;
        }

        public IEnumerator<Worksheet> GetEnumerator()
        {
            for (int i = 0; i < Count; i++) yield return new Worksheet(book, book.Book.GetSheetAt(i));
        }
        System.Collections.IEnumerator System.Collections.IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class Worksheet
    {
        internal readonly ISheet Sheet;
        internal readonly Workbook Book;
        internal Worksheet(Workbook book, ISheet sheet) { Book = book; Sheet = sheet; }

        public string Name
        {
            get { return Sheet.SheetName; }
            set { Book.Book.SetSheetName(Book.Book.GetSheetIndex(Sheet), value); }
        }

        public Application Application { get { return Book.Application; } }
        public Range Cells { get { return new Range(this, 0, 0, 65535, 255); } }
        public Range Rows { get { return Cells.Rows; } }
        public Range Columns { get { return Cells.Columns; } }

        public Range UsedRange
        {
            get
            {
                int last = Sheet.LastRowNum, lastCol = 0;
                for (int r = Sheet.FirstRowNum; r <= last; r++) lastCol = Math.Max(lastCol, (Sheet.GetRow(r)?.LastCellNum ?? 0) - 1);
                return new Range(this, 0, 0, Math.Max(last, 0), Math.Max(lastCol, 0));
            }
        }

        /// <summary>The range between two cells given as "A1" addresses or Range objects.</summary>
        public Range get_Range(object cell1, object cell2 = null)
        {
            var a = ToRange(cell1);
            var b = cell2 == null || cell2 is System.Reflection.Missing ? a : ToRange(cell2);
            return new Range(this, Math.Min(a.r1, b.r1), Math.Min(a.c1, b.c1), Math.Max(a.r2, b.r2), Math.Max(a.c2, b.c2));
        }

        /// <summary>A cell or block given as "A1", "A1:D5" or a Range.</summary>
        Range ToRange(object cell)
        {
            var range = cell as Range;
            if (range != null) return range;
            var parts = Convert.ToString(cell).Split(':');
            var a = new CellReference(parts[0]);
            var b = new CellReference(parts[parts.Length - 1]);
            return new Range(this, Math.Min(a.Row, b.Row), Math.Min(a.Col, b.Col), Math.Max(a.Row, b.Row), Math.Max(a.Col, b.Col));
        }
    }

    public class Range
    {
        readonly Worksheet sheet;
        internal readonly int r1, c1, r2, c2;
        readonly bool columns;
        internal Range(Worksheet sheet, int r1, int c1, int r2, int c2, bool columns = false)
        {
            this.sheet = sheet; this.r1 = r1; this.c1 = c1; this.r2 = r2; this.c2 = c2; this.columns = columns;
        }

        /// <summary>A cell by 1-based row and column, relative to this range.</summary>
        public object this[object row, object column]
        {
            get { int r = r1 + Convert.ToInt32(row) - 1, c = c1 + Convert.ToInt32(column) - 1; return new Range(sheet, r, c, r, c); }
            set { ((Range)this[row, column]).Value2 = value is Range ? ((Range)value).Value2 : value; }
        }

        ICell Cell(bool create)
        {
            var row = sheet.Sheet.GetRow(r1) ?? (create ? sheet.Sheet.CreateRow(r1) : null);
            return row == null ? null : row.GetCell(c1) ?? (create ? row.CreateCell(c1) : null);
        }

        /// <summary>The first cell's value: a number as double, else text; null when empty.</summary>
        public object Value2
        {
            get
            {
                // A multi-cell range gives just its first cell, where Excel returns a 2-D array.
                var cell = Cell(false);
                if (cell == null) return null;
                var type = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
                switch (type)
                {
                    case CellType.Numeric: return cell.NumericCellValue;
                    case CellType.Boolean: return cell.BooleanCellValue;
                    case CellType.String: return cell.StringCellValue == "" ? null : cell.StringCellValue;
                    default: return null;
                }
            }
            set
            {
                // Arrays are written as text rather than spread over the cells, bools become text,
                // and strings never become numbers or formulas, all unlike Excel.
                for (int r = r1; r <= Math.Min(r2, r1 + 65535); r++)
                    for (int c = c1; c <= Math.Min(c2, c1 + 255); c++)
                    {
                        var row = sheet.Sheet.GetRow(r) ?? sheet.Sheet.CreateRow(r);
                        var cell = row.GetCell(c) ?? row.CreateCell(c);
                        if (value == null) cell.SetBlank();
                        else if (value is double || value is int || value is decimal || value is float || value is long) cell.SetCellValue(Convert.ToDouble(value));
                        else cell.SetCellValue(Convert.ToString(value));
                    }
            }
        }

        public object Value { get { return Value2; } set { Value2 = value; } }
        public object Text { get { return new DataFormatter().FormatCellValue(Cell(false)); } }
        public Range Rows { get { return new Range(sheet, r1, c1, r2, c2); } }
        public Range Columns { get { return new Range(sheet, r1, c1, r2, c2, true); } }
        /// <summary>
        /// Excel's EntireColumn spans the whole sheet height; here the range keeps its own rows.
        /// </summary>
        public Range EntireColumn { get { return Columns; } }
        public int Row { get { return r1 + 1; } }
        public int Column { get { return c1 + 1; } }

        /// <summary>The number of rows, or of columns when reached through Columns.</summary>
        public int Count { get { return columns ? c2 - c1 + 1 : r2 - r1 + 1; } }

        public bool MergeCells
        {
            get { return Region() != null; }
            set { if (value) Merge(); }
        }

        /// <summary>The merged block that holds the range's first cell, else the cell itself.</summary>
        public Range MergeArea
        {
            get
            {
                var region = Region();
                return region == null ? new Range(sheet, r1, c1, r1, c1) : new Range(sheet, region.FirstRow, region.FirstColumn, region.LastRow, region.LastColumn);
            }
        }

        CellRangeAddress Region()
        {
            for (int i = 0; i < sheet.Sheet.NumMergedRegions; i++)
            {
                var region = sheet.Sheet.GetMergedRegion(i);
                if (region.IsInRange(r1, c1)) return region;
            }
            return null;
        }

        public void Merge(object across = null)
        {
            if (r1 != r2 || c1 != c2) sheet.Sheet.AddMergedRegion(new CellRangeAddress(r1, r2, c1, c2));
        }

        public object ColumnWidth
        {
            get { return sheet.Sheet.GetColumnWidth(c1) / 256.0; }
            set { for (int c = c1; c <= Math.Min(c2, c1 + 255); c++) sheet.Sheet.SetColumnWidth(c, (int)(Convert.ToDouble(value) * 256)); }
        }

        public object RowHeight
        {
            get { return (double)(sheet.Sheet.GetRow(r1)?.HeightInPoints ?? sheet.Sheet.DefaultRowHeightInPoints); }
            set { for (int r = r1; r <= Math.Min(r2, r1 + 65535); r++) (sheet.Sheet.GetRow(r) ?? sheet.Sheet.CreateRow(r)).HeightInPoints = (float)Convert.ToDouble(value); }
        }

        /// <summary>
        /// These values are stored only on this Range, which every indexer or Cells call makes
        /// anew, so they neither reach the file nor read back through another Range.
        /// </summary>
        public object HorizontalAlignment { get; set; }
        public object VerticalAlignment { get; set; }
        public object NumberFormat { get; set; }
        public object WrapText { get; set; }
        public Borders Borders { get; } = new Borders();
        public Font Font { get; } = new Font();
        public Interior Interior { get; } = new Interior();

        public object BorderAround(object lineStyle = null, XlBorderWeight weight = XlBorderWeight.xlThin, XlColorIndex colorIndex = XlColorIndex.xlColorIndexAutomatic, object color = null) { return true; }

        public object AutoFit()
        {
            // Columns are sized even when reached through Rows, where Excel would fit row heights.
            for (int c = c1; c <= Math.Min(c2, c1 + 255); c++) sheet.Sheet.AutoSizeColumn(c);
            return true;
        }

        /// <summary>Removes the range's rows and moves the rows below up.</summary>
        public object Delete(object shift = null)
        {
            // Rows go whatever shift says, and with no row below, the range keeps its contents,
            // unlike Excel.
            int count = r2 - r1 + 1;
            if (sheet.Sheet.LastRowNum > r2) sheet.Sheet.ShiftRows(r2 + 1, sheet.Sheet.LastRowNum, -count);
            return true;
        }

        public object Select() { return true; }
    }

    public class Borders
    {
        public object LineStyle { get; set; }
        public object Weight { get; set; }
    }

    public class Font
    {
        public object Bold { get; set; }
        public object Size { get; set; }
        public object Name { get; set; }
        public object Color { get; set; }
    }

    public class Interior
    {
        public object Color { get; set; }
        public object ColorIndex { get; set; }
    }
}
