// Stand-in for the commercial grid C1.Win.C1FlexGrid: a Windows Forms grid that keeps its cells,
// rows, columns and styles in this model (fixed rows and columns included, as the forms count them)
// and shows and edits them through a DataGridView that it keeps in step with the model. Binding to a DataTable fills the
// grid from it and writes edited cells back to it.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public enum TextAlignEnum { LeftTop, LeftCenter, LeftBottom, CenterTop, CenterCenter, CenterBottom, RightTop, RightCenter, RightBottom, GeneralTop, GeneralCenter, GeneralBottom }
    public enum AllowSortingEnum { None, SingleColumn, MultiColumn, MultiColumnWithCtrl }
    public enum AllowDraggingEnum { None, Columns, Rows, Both }
    public enum AllowMergingEnum { None, Free, RestrictRows, RestrictCols, RestrictAll, Custom, Spill, Nodes, FixedOnly }
    [Flags]
    public enum FileFlags { None = 0, IncludeFixedCells = 1, VisibleOnly = 2, SaveMergedRanges = 4, AsDisplayed = 8, NoFreezing = 16 }

    public class CellStyle
    {
        public CellStyle(string name) { Name = name; }
        public string Name { get; }
        public Color BackColor { get; set; } = Color.Empty;
        public Color ForeColor { get; set; } = Color.Empty;
        internal Font font;
        /// <summary>The style's font; the default font until one is set.</summary>
        public Font Font { get { return font ?? Control.DefaultFont; } set { font = value; } }
        internal bool HasFont { get { return font != null; } }
        public TextAlignEnum TextAlign { get; set; } = TextAlignEnum.GeneralCenter;
        public string Format { get; set; } = "";
        public Type DataType { get; set; }
        /// <summary>
        /// WordWrap and Border are only stored in this stub, and Paint applies neither; C1FlexGrid
        /// wraps cell text and draws cell borders from them.
        /// </summary>
        public bool WordWrap { get; set; }
        public CellBorder Border { get; } = new CellBorder();
        /// <summary>The control that edits the cells of this style (a TextBox here).</summary>
        public Control Editor { get; set; }
    }

    public class CellBorder
    {
        public Color Color { get; set; } = Color.Empty;
        public int Width { get; set; } = 1;
    }

    public class CellStyleCollection : IEnumerable
    {
        readonly Dictionary<string, CellStyle> styles = new Dictionary<string, CellStyle>();
        public CellStyleCollection() { Clear(); }
        public CellStyle this[string name] { get { CellStyle s; return styles.TryGetValue(name, out s) ? s : null; } }
        public CellStyle Add(string name) { var s = new CellStyle(name); styles[name] = s; return s; }
        public CellStyle Add(string name, CellStyle basedOn)
        {
            var s = Add(name);
            if (basedOn != null)
            {
                s.BackColor = basedOn.BackColor; s.ForeColor = basedOn.ForeColor; s.font = basedOn.font;
                s.TextAlign = basedOn.TextAlign; s.Format = basedOn.Format; s.DataType = basedOn.DataType; s.Editor = basedOn.Editor;
            }
            return s;
        }
        public bool Contains(string name) { return styles.ContainsKey(name); }
        /// <summary>
        /// This stub's collection has only these four built-in styles. C1FlexGrid's also holds
        /// others, such as Alternate, Focus and Editor, which give null here.
        /// </summary>
        public void Clear()
        {
            styles.Clear();
            Add("Normal");
            Add("Fixed").BackColor = SystemColors.Control;
            Add("EmptyArea").BackColor = SystemColors.AppWorkspace;
            Add("Highlight").BackColor = SystemColors.Highlight;
        }
        public CellStyle Normal { get { return this["Normal"]; } }
        public CellStyle Fixed { get { return this["Fixed"]; } }
        public CellStyle EmptyArea { get { return this["EmptyArea"]; } }
        public CellStyle Highlight { get { return this["Highlight"]; } }
        public IEnumerator GetEnumerator() { return styles.Values.GetEnumerator(); }
    }

    public abstract class RowCol
    {
        internal C1FlexGrid grid;
        bool visible = true;
        internal RowCol(C1FlexGrid grid) { this.grid = grid; }
        public abstract int Index { get; }
        public CellStyle Style { get; set; }
        public bool Visible { get { return visible; } set { visible = value; grid.SyncView(); } }
        public bool AllowEditing { get; set; } = true;
        public TextAlignEnum TextAlign { get; set; } = TextAlignEnum.GeneralCenter;
        public object UserData { get; set; }
        public string Format { get; set; } = "";
        public Type DataType { get; set; }
    }

    public class Row : RowCol
    {
        int height = -1;
        internal Row(C1FlexGrid grid) : base(grid) { }
        public override int Index { get { return grid.Rows.IndexOf(this); } }
        public int Height { get { return height; } set { height = value; grid.SyncView(); } }
        public object this[int col] { get { return grid[Index, col]; } set { grid[Index, col] = value; } }
        public object this[string colName] { get { return grid[Index, colName]; } set { grid[Index, colName] = value; } }
    }

    public class Column : RowCol
    {
        int width = -1;
        string caption;
        internal Column(C1FlexGrid grid) : base(grid) { }
        public override int Index { get { return grid.Cols.IndexOf(this); } }
        public int Width { get { return width < 0 ? grid.Cols.DefaultSize : width; } set { width = value; grid.SyncView(); } }
        public string Name { get; set; } = "";
        public string Caption
        {
            get { return caption ?? Name; }
            set { caption = value; if (grid.Rows.Fixed > 0) grid.SetCell(0, Index, value); }
        }
        public int DataIndex { get; internal set; } = -1;
        public Control Editor { get; set; }
    }

    public class RowCollection : IEnumerable
    {
        readonly C1FlexGrid grid;
        internal readonly List<Row> items = new List<Row>();
        int fixedCount = 1;
        internal RowCollection(C1FlexGrid grid) { this.grid = grid; }
        public Row this[int index] { get { return items[index]; } }
        public int IndexOf(Row row) { return items.IndexOf(row); }
        public int Count
        {
            get { return items.Count; }
            set
            {
                while (items.Count < value) { items.Add(new Row(grid)); grid.cells.Add(new List<object>()); }
                while (items.Count > value) { items.RemoveAt(items.Count - 1); grid.cells.RemoveAt(grid.cells.Count - 1); }
                grid.SyncView();
            }
        }
        public int Fixed { get { return fixedCount; } set { fixedCount = value; if (Count < value) Count = value; grid.SyncView(); } }
        /// <summary>
        /// Frozen is only stored here: SyncView freezes the fixed rows alone. C1FlexGrid also keeps
        /// this many scrollable rows below the fixed ones in place.
        /// </summary>
        public int Frozen { get; set; }
        public int DefaultSize { get; set; } = 18;
        public Row Add() { Count = Count + 1; return items[items.Count - 1]; }
        public Row Insert(int index)
        {
            var row = new Row(grid);
            items.Insert(index, row);
            grid.cells.Insert(index, new List<object>());
            grid.SyncView();
            return row;
        }
        public void Remove(int index) { items.RemoveAt(index); grid.cells.RemoveAt(index); grid.SyncView(); }
        public void RemoveRange(int index, int count) { for (int i = 0; i < count; i++) Remove(index); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    public class ColumnCollection : IEnumerable
    {
        readonly C1FlexGrid grid;
        internal readonly List<Column> items = new List<Column>();
        int fixedCount = 1;
        internal ColumnCollection(C1FlexGrid grid) { this.grid = grid; }
        public Column this[int index] { get { return items[index]; } }
        public Column this[string name] { get { return items.FirstOrDefault(c => c.Name == name); } }
        public int IndexOf(Column col) { return items.IndexOf(col); }
        public int IndexOf(string name) { return items.FindIndex(c => c.Name == name); }
        public bool Contains(string name) { return IndexOf(name) >= 0; }
        public int Count
        {
            get { return items.Count; }
            set
            {
                while (items.Count < value) items.Add(new Column(grid));
                while (items.Count > value) items.RemoveAt(items.Count - 1);
                grid.SyncView();
            }
        }
        public int Fixed { get { return fixedCount; } set { fixedCount = value; if (Count < value) Count = value; grid.SyncView(); } }
        /// <summary>
        /// As with rows, only the fixed columns stay in place here; C1FlexGrid also freezes this
        /// many further columns.
        /// </summary>
        public int Frozen { get; set; }
        public int DefaultSize { get; set; } = 75;
        public Column Add() { Count = Count + 1; return items[items.Count - 1]; }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    /// <summary>A block of cells; setting its Style or Data sets every cell in it.</summary>
    public struct CellRange
    {
        readonly C1FlexGrid grid;
        public int r1, c1, r2, c2;
        internal CellRange(C1FlexGrid grid, int r1, int c1, int r2, int c2)
        {
            this.grid = grid;
            this.r1 = Math.Min(r1, r2); this.r2 = Math.Max(r1, r2);
            this.c1 = Math.Min(c1, c2); this.c2 = Math.Max(c1, c2);
        }
        public int TopRow { get { return r1; } }
        public int BottomRow { get { return r2; } }
        public int LeftCol { get { return c1; } }
        public int RightCol { get { return c2; } }
        public bool IsSingleCell { get { return r1 == r2 && c1 == c2; } }
        public CellStyle Style
        {
            get { return grid.GetCellStyle(r1, c1); }
            set { for (int r = r1; r <= r2; r++) for (int c = c1; c <= c2; c++) grid.SetCellStyle(r, c, value); }
        }
        public object Data
        {
            get { return grid[r1, c1]; }
            set { for (int r = r1; r <= r2; r++) for (int c = c1; c <= c2; c++) grid[r, c] = value; }
        }
        /// <summary>
        /// In this stub, Clip gives only the top-left cell's text and cannot be set. C1FlexGrid's
        /// Clip holds every cell of the range, tab-separated within a row with one line per row,
        /// and can be set.
        /// </summary>
        public string Clip { get { return Convert.ToString(grid[r1, c1]); } }
    }

    public class CellRangeCollection : IEnumerable
    {
        readonly List<CellRange> items = new List<CellRange>();
        public int Count { get { return items.Count; } }
        public CellRange this[int index] { get { return items[index]; } }
        public int Add(CellRange range) { items.Add(range); return items.Count - 1; }
        public void Clear() { items.Clear(); }
        public IEnumerator GetEnumerator() { return items.GetEnumerator(); }
    }

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
        public bool Cancel { get; set; }
    }

    public delegate void RowColEventHandler(object sender, RowColEventArgs e);

    public class C1FlexGrid : Control, System.ComponentModel.ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { SyncView(); }

        internal readonly List<List<object>> cells = new List<List<object>>();
        readonly Dictionary<long, CellStyle> cellStyles = new Dictionary<long, CellStyle>();
        readonly DataGridView view = new DataGridView();
        object dataSource;
        bool syncing;

        public C1FlexGrid()
        {
            Rows = new RowCollection(this);
            Cols = new ColumnCollection(this);
            Styles = new CellStyleCollection();
            MergedRanges = new CellRangeCollection();
            view.Dock = DockStyle.Fill;
            view.ColumnHeadersVisible = false;
            view.RowHeadersVisible = false;
            view.AllowUserToAddRows = false;
            view.AllowUserToDeleteRows = false;
            view.SelectionMode = DataGridViewSelectionMode.CellSelect;
            view.CellValueChanged += (s, e) =>
            {
                if (syncing || e.RowIndex < 0 || e.ColumnIndex < 0) return;
                syncing = true;
                try { this[e.RowIndex, e.ColumnIndex] = view[e.ColumnIndex, e.RowIndex].Value; }
                finally { syncing = false; }
                // The handlers may change the grid, which the view allows only after the edit ends;
                // while they run, Row and Col are the edited cell, as in the real grid.
                var args = new RowColEventArgs(e.RowIndex, e.ColumnIndex);
                BeginInvoke(new Action(() =>
                {
                    SyncView();
                    edited = args;
                    try { AfterEdit?.Invoke(this, args); }
                    finally { edited = null; }
                }));
            };
            view.CellBeginEdit += (s, e) =>
            {
                var args = new RowColEventArgs(e.RowIndex, e.ColumnIndex);
                args.Cancel = !CanEdit(e.RowIndex, e.ColumnIndex);
                if (!args.Cancel) BeforeEdit?.Invoke(this, args);
                e.Cancel = args.Cancel;
            };
            // A cell whose style or column has an Editor is typed through it: the editor's own key
            // handling decides which keys reach the cell.
            view.EditingControlShowing += (s, e) =>
            {
                cellEditor = EditorOf(view.CurrentCell.RowIndex, view.CurrentCell.ColumnIndex);
                e.Control.KeyPress -= TypeThroughEditor;
                e.Control.KeyPress += TypeThroughEditor;
            };
            view.CellFormatting += (s, e) => Paint(e.RowIndex, e.ColumnIndex, e.CellStyle);
            view.CellClick += (s, e) => OnClick(EventArgs.Empty);
            view.CellDoubleClick += (s, e) => OnDoubleClick(EventArgs.Empty);
            view.MouseUp += (s, e) => OnMouseUp(e);
            view.ColumnWidthChanged += (s, e) =>
            {
                if (syncing) return;
                var args = new RowColEventArgs(-1, e.Column.Index);
                BeforeResizeColumn?.Invoke(this, args);
                if (!args.Cancel) Cols[e.Column.Index].Width = e.Column.Width; else SyncView();
            };
            Controls.Add(view);
            Cols.Count = 1;
            Rows.Count = 1;
        }

        public RowCollection Rows { get; }
        public ColumnCollection Cols { get; }
        public CellStyleCollection Styles { get; }
        /// <summary>
        /// MergedRanges and AllowMerging are only stored here, and the view never joins cells;
        /// C1FlexGrid draws each merged range as one cell.
        /// </summary>
        public CellRangeCollection MergedRanges { get; }
        public bool AllowEditing { get; set; } = true;
        public bool AutoResize { get; set; }
        /// <summary>
        /// AllowSorting and AllowDragging are only stored here, and SyncView makes every view
        /// column unsortable. The mouse never reorders rows or columns, unlike in C1FlexGrid when
        /// these allow it.
        /// </summary>
        public AllowSortingEnum AllowSorting { get; set; }
        public AllowDraggingEnum AllowDragging { get; set; }
        public AllowMergingEnum AllowMerging { get; set; }

        public event RowColEventHandler AfterEdit;
        public event RowColEventHandler BeforeEdit;
        public event RowColEventHandler BeforeResizeColumn;

        RowColEventArgs edited;
        Control cellEditor;

        IEnumerable<DataGridViewCell> Selected { get { return view.SelectedCells.Cast<DataGridViewCell>(); } }

        /// <summary>The current cell's row and column: the edited cell while its edit events run, and
        /// the top left of a selection of several cells, whichever way it was made.</summary>
        public int Row
        {
            get
            {
                if (edited != null) return edited.Row;
                if (view.SelectedCells.Count > 1) return Selected.Min(c => c.RowIndex);
                return view.CurrentCell == null ? (Rows.Count > Rows.Fixed ? Rows.Fixed : -1) : view.CurrentCell.RowIndex;
            }
            set { Select(value, Col); }
        }
        public int Col
        {
            get
            {
                if (edited != null) return edited.Col;
                if (view.SelectedCells.Count > 1) return Selected.Min(c => c.ColumnIndex);
                return view.CurrentCell == null ? Cols.Fixed : view.CurrentCell.ColumnIndex;
            }
            set { Select(Row, value); }
        }
        public int RowSel { get { return view.SelectedCells.Count == 0 ? Row : Selected.Max(c => c.RowIndex); } }
        public int ColSel { get { return view.SelectedCells.Count == 0 ? Col : Selected.Max(c => c.ColumnIndex); } }

        Control EditorOf(int row, int col) { return StyleOf(row, col)?.Editor ?? Cols[col].Editor; }

        static readonly System.Reflection.MethodInfo onKeyPress = typeof(Control).GetMethod("OnKeyPress", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance);

        /// <summary>Hands a key typed into the cell to the cell's editor, holding the cell's text, which
        /// marks the key handled when the editor refuses it.</summary>
        void TypeThroughEditor(object sender, KeyPressEventArgs e)
        {
            var box = sender as TextBoxBase;
            if (cellEditor == null || box == null) return;
            cellEditor.Text = box.Text;
            (cellEditor as TextBoxBase)?.Select(box.SelectionStart, box.SelectionLength);
            onKeyPress.Invoke(cellEditor, new object[] { e });
        }

        public void Select(int row, int col)
        {
            if (row < 0 || col < 0 || row >= Rows.Count || col >= Cols.Count) { view.CurrentCell = null; return; }
            SyncView();
            if (view.Rows[row].Visible && view.Columns[col].Visible) view.CurrentCell = view[col, row];
        }

        /// <summary>Selects from (r1, c1) to (r2, c2).</summary>
        public void Select(int r1, int c1, int r2, int c2)
        {
            Select(r1, c1);
            for (int r = Math.Min(r1, r2); r <= Math.Max(r1, r2) && r < view.RowCount; r++)
                for (int c = Math.Min(c1, c2); c <= Math.Max(c1, c2) && c < view.ColumnCount; c++)
                    if (view.Rows[r].Visible && view.Columns[c].Visible) view[c, r].Selected = true;
        }

        /// <summary>Empties every cell and drops the cells' own styles.</summary>
        public void Clear()
        {
            foreach (var row in cells) row.Clear();
            cellStyles.Clear();
            SyncView();
        }

        public object this[int row, int col]
        {
            get { var r = cells[row]; return col < r.Count ? r[col] : null; }
            set
            {
                SetCell(row, col, value);
                var table = dataSource as DataTable;
                int index = row - Rows.Fixed;
                if (table != null && index >= 0 && index < table.Rows.Count && Cols[col].DataIndex >= 0)
                    table.Rows[index][Cols[col].DataIndex] = value ?? DBNull.Value;
            }
        }

        public object this[int row, string colName]
        {
            get { return this[row, Cols.IndexOf(colName)]; }
            set { this[row, Cols.IndexOf(colName)] = value; }
        }

        internal void SetCell(int row, int col, object value)
        {
            var r = cells[row];
            while (r.Count <= col) r.Add(null);
            r[col] = value;
            if (!syncing && row < view.RowCount && col < view.ColumnCount) Show(row, col);
        }

        void Show(int row, int col)
        {
            bool was = syncing;
            syncing = true;
            try { view[col, row].Value = Format(row, col); }
            finally { syncing = was; }
        }

        public CellRange GetCellRange(int row, int col) { return new CellRange(this, row, col, row, col); }
        public CellRange GetCellRange(int r1, int c1, int r2, int c2) { return new CellRange(this, r1, c1, r2, c2); }

        public void SetCellStyle(int row, int col, CellStyle style) { cellStyles[Key(row, col)] = style; view.Invalidate(); }
        public void SetCellStyle(int row, int col, string styleName) { SetCellStyle(row, col, Styles[styleName]); }
        public CellStyle GetCellStyle(int row, int col) { CellStyle s; return cellStyles.TryGetValue(Key(row, col), out s) ? s : null; }
        static long Key(int row, int col) { return ((long)row << 32) | (uint)col; }

        /// <summary>Binding to a DataTable (or a DataView, or a DataSet's first table) fills the grid from it;
        /// with AutoResize the columns then fit their text.</summary>
        public object DataSource
        {
            get { return dataSource; }
            set
            {
                dataSource = value;
                var table = value as DataTable ?? (value as DataView)?.Table ?? (value as DataSet)?.Tables.Cast<DataTable>().FirstOrDefault();
                if (table == null) return;
                dataSource = table;
                cellStyles.Clear();
                // The view is brought in line once, after the model is filled, not after each row.
                syncing = true;
                try
                {
                    Cols.Count = Cols.Fixed;
                    Rows.Count = Rows.Fixed;
                    for (int c = 0; c < table.Columns.Count; c++)
                    {
                        var col = Cols.Add();
                        col.Name = table.Columns[c].ColumnName;
                        col.DataIndex = c;
                        col.DataType = table.Columns[c].DataType;
                        col.Caption = table.Columns[c].Caption;
                    }
                    foreach (DataRow dr in table.Rows)
                    {
                        var r = Rows.Add().Index;
                        for (int c = 0; c < table.Columns.Count; c++) SetCell(r, Cols.Fixed + c, dr[c]);
                    }
                }
                finally { syncing = false; }
                SyncView();
                if (AutoResize) AutoSizeCols();
            }
        }

        /// <summary>The columns as a text: "count,fixed" and optionally "Columns:" entries
        /// "index{Name:"…";Caption:"…";Width:n;Visible:False;AllowEditing:False;}" separated by tabs.</summary>
        public string ColumnInfo
        {
            // The getter gives only "count,fixed", without the per-column entries the setter
            // reads; C1FlexGrid's ColumnInfo also writes them out.
            get { return Cols.Count + "," + Cols.Fixed; }
            set
            {
                if (string.IsNullOrEmpty(value)) return;
                var head = value.Split(new[] { "Columns:" }, StringSplitOptions.None);
                var numbers = head[0].Split(',');
                int n;
                if (int.TryParse(numbers[0], out n)) Cols.Count = n;
                if (numbers.Length > 1 && int.TryParse(numbers[1], out n)) Cols.Fixed = n;
                if (head.Length < 2) return;
                foreach (var entry in head[1].Split('\t'))
                {
                    int brace = entry.IndexOf('{');
                    int index;
                    if (brace < 0 || !int.TryParse(entry.Substring(0, brace), out index) || index >= Cols.Count) continue;
                    var col = Cols[index];
                    foreach (var prop in entry.Substring(brace + 1).TrimEnd('}').Split(';'))
                    {
                        int colon = prop.IndexOf(':');
                        if (colon < 0) continue;
                        string key = prop.Substring(0, colon), val = prop.Substring(colon + 1).Trim('"');
                        if (key == "Name") col.Name = val;
                        else if (key == "Caption") col.Caption = val;
                        else if (key == "Width" && int.TryParse(val, out n)) col.Width = n;
                        else if (key == "Visible") col.Visible = val != "False";
                        else if (key == "AllowEditing") col.AllowEditing = val != "False";
                    }
                }
            }
        }

        /// <summary>The styles as a text: "Name{BackColor:…;ForeColor:…;TextAlign:…;}" entries separated by tabs.</summary>
        public string StyleInfo
        {
            // Each style comes out with empty braces, and the setter reads only BackColor,
            // ForeColor and TextAlign. C1FlexGrid writes and reads every element a style defines,
            // such as Font, Format and Border.
            get { return string.Join("\t", Styles.Cast<CellStyle>().Select(s => s.Name + "{}")); }
            set
            {
                if (string.IsNullOrEmpty(value)) return;
                foreach (var entry in value.Split('\t'))
                {
                    int brace = entry.IndexOf('{');
                    if (brace <= 0) continue;
                    var name = entry.Substring(0, brace);
                    var style = Styles[name] ?? Styles.Add(name);
                    foreach (var prop in entry.Substring(brace + 1).TrimEnd('}').Split(';'))
                    {
                        int colon = prop.IndexOf(':');
                        if (colon < 0) continue;
                        string key = prop.Substring(0, colon), val = prop.Substring(colon + 1);
                        if (key == "BackColor") style.BackColor = ColorTranslator.FromHtml(val);
                        else if (key == "ForeColor") style.ForeColor = ColorTranslator.FromHtml(val);
                        else if (key == "TextAlign") style.TextAlign = (TextAlignEnum)Enum.Parse(typeof(TextAlignEnum), val);
                    }
                }
            }
        }

        public void AutoSizeCols()
        {
            using (var g = CreateGraphics())
                for (int c = 0; c < Cols.Count; c++)
                {
                    int w = 20;
                    for (int r = 0; r < Rows.Count; r++)
                        w = Math.Max(w, (int)g.MeasureString(Convert.ToString(Format(r, c)), Font).Width + 8);
                    Cols[c].Width = w;
                }
        }

        /// <summary>
        /// This stub measures nothing and only resyncs the view; C1FlexGrid's AutoSizeRows sets
        /// each row's height to fit its contents.
        /// </summary>
        public void AutoSizeRows() { SyncView(); }

        /// <summary>Writes the cells as a new sheet of the workbook (made when the file is missing), with NPOI.</summary>
        public void SaveExcel(string fileName, string sheetName, FileFlags flags)
        {
            NPOI.SS.UserModel.IWorkbook book;
            if (System.IO.File.Exists(fileName))
                using (var stream = System.IO.File.OpenRead(fileName)) book = NPOI.SS.UserModel.WorkbookFactory.Create(stream);
            else
                book = fileName.EndsWith(".xlsx", StringComparison.OrdinalIgnoreCase) ? (NPOI.SS.UserModel.IWorkbook)new NPOI.XSSF.UserModel.XSSFWorkbook() : new NPOI.HSSF.UserModel.HSSFWorkbook();
            var sheet = book.CreateSheet(sheetName);
            bool fixedCells = (flags & FileFlags.IncludeFixedCells) != 0, visibleOnly = (flags & FileFlags.VisibleOnly) != 0;
            int target = 0;
            for (int r = fixedCells ? 0 : Rows.Fixed; r < Rows.Count; r++)
            {
                if (visibleOnly && !Rows[r].Visible) continue;
                var row = sheet.CreateRow(target++);
                int column = 0;
                for (int c = fixedCells ? 0 : Cols.Fixed; c < Cols.Count; c++)
                {
                    if (visibleOnly && !Cols[c].Visible) continue;
                    var cell = row.CreateCell(column++);
                    var value = Format(r, c);
                    if (value is double || value is decimal || value is int || value is long || value is float) cell.SetCellValue(Convert.ToDouble(value));
                    else if (value != null && !(value is DBNull)) cell.SetCellValue(Convert.ToString(value));
                }
            }
            using (var stream = System.IO.File.Create(fileName)) book.Write(stream);
        }

        bool CanEdit(int row, int col)
        {
            return AllowEditing && row >= Rows.Fixed && col >= Cols.Fixed && Rows[row].AllowEditing && Cols[col].AllowEditing;
        }

        CellStyle StyleOf(int row, int col)
        {
            return GetCellStyle(row, col) ?? Rows[row].Style ?? Cols[col].Style
                   ?? (row < Rows.Fixed || col < Cols.Fixed ? Styles.Fixed : Styles.Normal);
        }

        object Format(int row, int col)
        {
            if (row >= Rows.Count || col >= Cols.Count) return null;
            var value = this[row, col];
            if (row == 0 && Rows.Fixed > 0 && value == null && col >= Cols.Fixed) return Cols[col].Caption;
            var format = StyleOf(row, col)?.Format;
            if (string.IsNullOrEmpty(format)) format = Cols[col].Format;
            return !string.IsNullOrEmpty(format) && value is IFormattable ? ((IFormattable)value).ToString(format, CultureInfo.CurrentCulture) : value;
        }

        void Paint(int row, int col, DataGridViewCellStyle target)
        {
            if (row >= Rows.Count || col >= Cols.Count) return;
            var style = StyleOf(row, col);
            if (style == null) return;
            if (!style.BackColor.IsEmpty) target.BackColor = style.BackColor;
            if (!style.ForeColor.IsEmpty) target.ForeColor = style.ForeColor;
            if (style.HasFont) target.Font = style.Font;
            var align = style.TextAlign != TextAlignEnum.GeneralCenter ? style.TextAlign
                      : Rows[row].TextAlign != TextAlignEnum.GeneralCenter ? Rows[row].TextAlign : Cols[col].TextAlign;
            if (align != TextAlignEnum.GeneralCenter) target.Alignment = ToAlignment(align);
        }

        /// <summary>"LeftTop" … "RightBottom" (General as Left) as the view's TopLeft … BottomRight.</summary>
        static DataGridViewContentAlignment ToAlignment(TextAlignEnum align)
        {
            // C1FlexGrid's General alignment puts numbers on the right and other values on the
            // left; this stub puts every General cell on the left.
            var name = align.ToString().Replace("General", "Left");
            int split = name.IndexOfAny("TCB".ToCharArray(), 1);
            string horizontal = name.Substring(0, split), vertical = name.Substring(split).Replace("Center", "Middle");
            return (DataGridViewContentAlignment)Enum.Parse(typeof(DataGridViewContentAlignment), vertical + horizontal);
        }

        /// <summary>Brings the view's rows, columns, sizes and frozen parts in line with the model.</summary>
        internal void SyncView()
        {
            if (syncing || Rows == null || Cols == null) return;
            syncing = true;
            try
            {
                view.ColumnCount = Math.Max(Cols.Count, 0);
                view.RowCount = Cols.Count > 0 ? Rows.Count : 0;
                for (int c = 0; c < Cols.Count; c++)
                {
                    // A bool column's cells below the fixed rows are check boxes, as in the real grid.
                    bool check = Cols[c].DataType == typeof(bool);
                    for (int r = Rows.Fixed; r < view.RowCount; r++)
                        if (check != view[c, r] is DataGridViewCheckBoxCell)
                            view[c, r] = check ? new DataGridViewCheckBoxCell() : (DataGridViewCell)new DataGridViewTextBoxCell();
                    view.Columns[c].Width = Math.Max(Cols[c].Width, 2);
                    view.Columns[c].Visible = Cols[c].Visible;
                    view.Columns[c].SortMode = DataGridViewColumnSortMode.NotSortable;
                    view.Columns[c].Frozen = c < Cols.Fixed;
                }
                for (int r = 0; r < view.RowCount; r++)
                {
                    view.Rows[r].Visible = Rows[r].Visible;
                    // Mono's grid draws no text that its row is too low for, so a row is at least a line high.
                    view.Rows[r].Height = Math.Max(Rows[r].Height < 0 ? Rows.DefaultSize : Rows[r].Height, view.Font.Height + 6);
                    view.Rows[r].Frozen = r < Rows.Fixed;
                    for (int c = 0; c < view.ColumnCount; c++) Show(r, c);
                }
                view.Invalidate();
            }
            finally { syncing = false; }
        }
    }
}

namespace C1.Win.C1FlexGrid.Util
{
    public static class Version { public const string Text = "stand-in"; }
}
