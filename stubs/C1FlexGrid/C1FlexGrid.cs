// Stand-in for the commercial C1FlexGrid grid control (namespaces C1.Win.C1FlexGrid and
// C1.Win.C1FlexGrid.Util.BaseControls), written from how this project calls it. Only the members
// the project uses are here; the grid is an owner-drawn Windows Forms Control with a TextBox as
// its in-place editor, and it prints through a PrintDocument.
//
// Rows and columns: row 0 is the fixed header row (Rows.Fixed, default 1), column 0 the fixed
// column (Cols.Fixed, default 1). Item(r, c) holds any Object; cells never set are Nothing.
// AddItem("\tA\tB") fills a new row from tab-separated text: piece i goes to column i.
//
// ColumnInfo format (the text the forms' .resx files hold under "<grid>.ColumnInfo"):
//   lines separated by "\n" (a "\r" before it is ignored);
//   first line   Cols=<count>;Fixed=<fixed columns>
//   then one line per column:
//                <index>|<caption>|<width px>|<AllowEditing True/False>|<Visible True/False>
//   The captions go into row 0 (the fixed header row); columns with no line keep their defaults
//   (no caption, width 75, editable, visible).
//   Example: "Cols=3;Fixed=1\n0||20|False|True\n1|编号|80|False|True\n2|数量|60|True|True"
// StyleInfo is accepted and ignored.
//
// PrintGridFlags values are this stand-in's own: 82 = FitToPageWidth | ExtendLastCol |
// ShowPreviewDialog. SaveExcel writes SpreadsheetML 2003 XML, which Excel opens under .xls names.

using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Text;
using System.Windows.Forms;
using System.Xml;

namespace C1.Win.C1FlexGrid.Util.BaseControls
{
    public enum BorderStyleEnum { None, FixedSingle }
}

namespace C1.Win.C1FlexGrid
{
    using C1.Win.C1FlexGrid.Util.BaseControls;

    public enum AllowMergingEnum { None, RestrictCols }
    public enum AllowSortingEnum { None }
    public enum FocusRectEnum { None }
    public enum SelectionModeEnum { Row }
    public enum KeyActionEnum { None, MoveAcross }
    /// <summary>Imported by the project only (as a type import, which uses none of its members): a class with
    /// no members, so the import brings no shared member such as Enum.Format into the importing file.</summary>
    public static class CellStyleEnum { }

    [Flags]
    public enum FileFlags { IncludeFixedCells = 1 }

    [Flags]
    public enum PrintGridFlags
    {
        ActualSize = 0,
        FitToPage = 1,
        FitToPageWidth = 2,
        ShowPrintDialog = 4,
        ExtendLastCol = 16,
        ShowPreviewDialog = 64
    }

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
    }
    public delegate void RowColEventHandler(object sender, RowColEventArgs e);

    /// <summary>
    /// This stub's RangeEventArgs carries no range, unlike C1FlexGrid's, which gives the old and
    /// new selection ranges, so AfterSelChange handlers here learn the new cell only from the
    /// grid's Row and Col.
    /// </summary>
    public class RangeEventArgs : EventArgs { }
    public delegate void RangeEventHandler(object sender, RangeEventArgs e);

    public class Row
    {
        internal readonly C1FlexGrid grid;
        internal readonly List<object> cells = new List<object>();
        internal Row(C1FlexGrid grid) { this.grid = grid; }

        public object this[int col]
        {
            get { grid.CheckCol(col); return col < cells.Count ? cells[col] : null; }
            set
            {
                grid.CheckCol(col);
                while (cells.Count <= col) cells.Add(null);
                cells[col] = value;
                grid.Invalidate();
            }
        }

        /// <summary>The cell of the column named col (ColumnInfo has no names: a column is named by its caption).</summary>
        public object this[string col] => this[grid.Cols.list.FindIndex(c => c.Caption == col)];

        public bool AllowMerging { get; set; }

        /// <summary>Row height in pixels; -1 uses Rows.DefaultSize.</summary>
        public int Height { get; set; } = -1;

        internal int ActualHeight => Math.Max(Height >= 0 ? Height : grid.Rows.DefaultSize, grid.Rows.MinSize);
    }

    public class Column
    {
        internal readonly C1FlexGrid grid;
        /// <summary>
        /// Width is an internal field that only ColumnInfo sets in this stub, whereas C1FlexGrid
        /// exposes Column.Width as a public property.
        /// </summary>
        internal int Width = 75;
        private bool visible = true;
        internal Column(C1FlexGrid grid) { this.grid = grid; }

        public int Index => grid.Cols.list.IndexOf(this);

        /// <summary>The text of this column's cell in row 0, the fixed header row.</summary>
        public string Caption
        {
            get { return grid.Rows.Count > 0 ? Convert.ToString(grid[0, Index]) : ""; }
            set
            {
                if (grid.Rows.Count == 0) grid.Rows.Count = 1;
                grid[0, Index] = value;
            }
        }

        public bool AllowEditing { get; set; } = true;
        public bool AllowMerging { get; set; } = true;
        public bool Visible { get { return visible; } set { visible = value; grid.LayoutChanged(); } }
    }

    public class RowCollection
    {
        private readonly C1FlexGrid grid;
        internal readonly List<Row> list = new List<Row>();
        private int defaultSize = 20, minSize;
        internal RowCollection(C1FlexGrid grid) { this.grid = grid; }

        public Row this[int index] => list[index];

        public int Count
        {
            get { return list.Count; }
            set
            {
                while (list.Count < value) list.Add(new Row(grid));
                if (list.Count > value) list.RemoveRange(value, list.Count - value);
                grid.RowsRemovedFrom(value);
                grid.LayoutChanged();
            }
        }

        public int Fixed { get; set; } = 1;
        public int DefaultSize { get { return defaultSize; } set { defaultSize = value; grid.LayoutChanged(); } }
        public int MinSize { get { return minSize; } set { minSize = value; grid.LayoutChanged(); } }

        /// <summary>Inserts an empty row at index and returns it.</summary>
        public Row Insert(int index)
        {
            var r = new Row(grid);
            list.Insert(index, r);
            grid.RowInserted(index);
            grid.LayoutChanged();
            return r;
        }

        public void Remove(int index)
        {
            list.RemoveAt(index);
            grid.RowRemoved(index);
            grid.LayoutChanged();
        }
    }

    public class ColumnCollection : IEnumerable<Column>
    {
        private readonly C1FlexGrid grid;
        internal readonly List<Column> list = new List<Column>();
        internal ColumnCollection(C1FlexGrid grid) { this.grid = grid; }

        public Column this[int index] => list[index];

        public int Count
        {
            get { return list.Count; }
            set
            {
                while (list.Count < value) list.Add(new Column(grid));
                if (list.Count > value)
                {
                    list.RemoveRange(value, list.Count - value);
                    foreach (Row r in grid.Rows.list)
                        if (r.cells.Count > value) r.cells.RemoveRange(value, r.cells.Count - value);
                }
                grid.LayoutChanged();
            }
        }

        public int Fixed { get; set; } = 1;

        public IEnumerator<Column> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    /// <summary>Page header and footer text for PrintGrid.</summary>
    public class GridPrintParameters
    {
        public string Header { get; set; } = "";
        /// <summary>{0} is replaced by the page number and {1} by the page count.</summary>
        public string Footer { get; set; } = "";
        public Font HeaderFont { get; set; }
    }

    [ToolboxItem(true)]
    public class C1FlexGrid : Control, ISupportInitialize
    {
        private readonly RowCollection rows;
        private readonly ColumnCollection cols;
        private readonly VScrollBar vScroll = new VScrollBar();
        private readonly HScrollBar hScroll = new HScrollBar();
        private readonly TextBox editor = new TextBox();
        private int row = -1, col = -1, mouseRow = -1, mouseCol = -1;
        private int editRow = -1, editCol = -1;
        private string columnInfo = "";
        private BorderStyleEnum borderStyle = BorderStyleEnum.FixedSingle;
        private bool initializing, vOn, hOn;

        public C1FlexGrid()
        {
            rows = new RowCollection(this);
            cols = new ColumnCollection(this);
            // A new grid here has one row, the fixed header row, and no columns, unlike
            // C1FlexGrid, which starts with 50 rows and 10 columns; here columns come only from
            // ColumnInfo or Cols.Count.
            rows.Count = 1;
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer |
                     ControlStyles.UserPaint | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            BackColor = SystemColors.Window;
            vScroll.Visible = hScroll.Visible = false;
            vScroll.Dock = DockStyle.Right;
            hScroll.Dock = DockStyle.Bottom;
            vScroll.ValueChanged += (s, e) => { FinishEditing(); Invalidate(); };
            hScroll.ValueChanged += (s, e) => { FinishEditing(); Invalidate(); };
            editor.Visible = false;
            editor.BorderStyle = System.Windows.Forms.BorderStyle.None;
            editor.KeyDown += Editor_KeyDown;
            editor.Leave += (s, e) => FinishEditing();
            Controls.Add(editor);
            Controls.Add(vScroll);
            Controls.Add(hScroll);
            Size = new Size(240, 150);
        }

        public RowCollection Rows => rows;
        public ColumnCollection Cols => cols;

        public object this[int row, int col]
        {
            get { return rows[row][col]; }
            set { rows[row][col] = value; }
        }

        public string ColumnInfo
        {
            get { return columnInfo; }
            set { columnInfo = value ?? ""; ParseColumnInfo(columnInfo); }
        }

        public string StyleInfo { get; set; }

        public bool AllowEditing { get; set; } = true;
        /// <summary>
        /// AllowSorting is stored and never read, so clicking a header never sorts in this stub;
        /// C1FlexGrid sorts by a header click unless AllowSorting is None.
        /// </summary>
        public AllowSortingEnum AllowSorting { get; set; }
        public AllowMergingEnum AllowMerging { get; set; }
        public bool ExtendLastCol { get; set; }
        public FocusRectEnum FocusRect { get; set; }
        /// <summary>
        /// SelectionMode is stored and never read: this stub always highlights every scrolling cell
        /// of the current row and selects no ranges, whereas C1FlexGrid draws the selection as its
        /// SelectionMode sets.
        /// </summary>
        public SelectionModeEnum SelectionMode { get; set; }
        public KeyActionEnum KeyActionEnter { get; set; }
        /// <summary>
        /// KeyActionTab is stored and never read, and this stub does not handle Tab, so MoveAcross
        /// does not move to the next cell as it does in C1FlexGrid.
        /// </summary>
        public KeyActionEnum KeyActionTab { get; set; }
        public GridPrintParameters PrintParameters { get; } = new GridPrintParameters();

        /// <summary>Shows a marker in the fixed column of the current row.</summary>
        public bool ShowCursor { get; set; }

        public BorderStyleEnum BorderStyle
        {
            get { return borderStyle; }
            set { borderStyle = value; Invalidate(); }
        }

        public event RowColEventHandler AfterEdit;
        public event RangeEventHandler AfterSelChange;
        public event EventHandler SelChange;

        /// <summary>The current row; setting it to another row raises SelChange and AfterSelChange.</summary>
        public int Row
        {
            get { return row; }
            set { Select(value, col); }
        }

        public int Col
        {
            get { return col; }
            set { Select(row, value); }
        }

        public int MouseRow => mouseRow;
        public int MouseCol => mouseCol;

        public void BeginInit() { initializing = true; }
        public void EndInit() { initializing = false; LayoutChanged(); }

        /// <summary>Makes (row, col) the current cell; a change raises SelChange and AfterSelChange.</summary>
        public void Select(int row, int col)
        {
            if (row < -1 || row >= rows.Count) throw new ArgumentOutOfRangeException(nameof(row));
            if (row == this.row && col == this.col) return;
            FinishEditing();
            this.row = row;
            this.col = col;
            ScrollIntoView(row);
            Invalidate();
            SelChange?.Invoke(this, EventArgs.Empty);
            AfterSelChange?.Invoke(this, new RangeEventArgs());
        }

        /// <summary>Appends a row filled from tab-separated text (piece i to column i).</summary>
        public void AddItem(string item)
        {
            AddItem(item, rows.Count);
        }

        /// <summary>Inserts a row at index, filled from tab-separated text.</summary>
        public void AddItem(string item, int index)
        {
            Row r = rows.Insert(index);
            string[] pieces = (item ?? "").Split('\t');
            for (int i = 0; i < pieces.Length && i < cols.Count; i++) r[i] = pieces[i];
        }

        /// <summary>Opens the in-place editor on the current cell.</summary>
        public void StartEditing()
        {
            FinishEditing();
            if (row < 0 || col < 0 || row >= rows.Count || col >= cols.Count) return;
            ScrollIntoView(row);
            Rectangle rc = CellBounds(row, col);
            editRow = row;
            editCol = col;
            editor.Font = Font;
            editor.Text = Convert.ToString(this[row, col]);
            editor.Bounds = new Rectangle(rc.X + 1, rc.Y + 1, rc.Width - 1, rc.Height - 1);
            editor.Visible = !rc.IsEmpty;
            editor.Focus();
            editor.SelectAll();
        }

        /// <summary>Ends a pending edit: the text goes into the cell and AfterEdit is raised.</summary>
        public void FinishEditing()
        {
            if (editRow < 0) return;
            int r = editRow, c = editCol;
            editRow = editCol = -1;
            editor.Visible = false;
            if (r < rows.Count && c < cols.Count)
            {
                // The edited text is stored as a string even where the cell held a number, since
                // this stub's columns have no DataType; C1FlexGrid converts edited text to the
                // column's DataType when one is set.
                this[r, c] = editor.Text;
                AfterEdit?.Invoke(this, new RowColEventArgs(r, c));
            }
        }

        private void CancelEditing()
        {
            editRow = editCol = -1;
            editor.Visible = false;
            Focus();
        }

        private void Editor_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Escape) { CancelEditing(); e.Handled = true; }
            else if (e.KeyCode == Keys.Enter)
            {
                e.Handled = e.SuppressKeyPress = true;
                FinishEditing();
                Focus();
                if (KeyActionEnter == KeyActionEnum.MoveAcross)
                {
                    int next = NextVisibleCol(col);
                    if (next >= 0) Col = next;
                }
            }
        }

        private int NextVisibleCol(int c)
        {
            for (int i = c + 1; i < cols.Count; i++) if (cols[i].Visible) return i;
            return -1;
        }

        // ---- rows added or removed: keep the current row on the same data ----

        internal void CheckCol(int c)
        {
            if (c < 0 || c >= cols.Count) throw new IndexOutOfRangeException("Column index out of range: " + c);
        }

        internal void RowInserted(int index)
        {
            if (row >= index) row++;
        }

        internal void RowRemoved(int index)
        {
            if (row > index) row--;
            RowsRemovedFrom(rows.Count);
        }

        internal void RowsRemovedFrom(int count)
        {
            if (editRow >= count) CancelEditing();
            if (row >= count) row = count - 1 >= rows.Fixed ? count - 1 : -1;
        }

        internal void LayoutChanged()
        {
            if (initializing) return;
            UpdateScrollBars();
            Invalidate();
        }

        private void ParseColumnInfo(string info)
        {
            string[] lines = info.Replace("\r", "").Split('\n');
            foreach (string part in lines[0].Split(';'))
            {
                string[] kv = part.Split('=');
                if (kv.Length != 2) continue;
                int n = int.Parse(kv[1].Trim(), CultureInfo.InvariantCulture);
                if (kv[0].Trim() == "Cols") cols.Count = n;
                else if (kv[0].Trim() == "Fixed") cols.Fixed = n;
            }
            if (rows.Count == 0) rows.Count = 1;
            for (int i = 1; i < lines.Length; i++)
            {
                string[] f = lines[i].Split('|');
                if (f.Length < 5) continue;
                Column c = cols[int.Parse(f[0], CultureInfo.InvariantCulture)];
                c.Caption = string.Join("|", f, 1, f.Length - 4);
                c.Width = int.Parse(f[f.Length - 3], CultureInfo.InvariantCulture);
                c.AllowEditing = bool.Parse(f[f.Length - 2]);
                c.Visible = bool.Parse(f[f.Length - 1]);
            }
            LayoutChanged();
        }

        // ---- layout ----

        private Rectangle CellArea
        {
            get
            {
                Rectangle rc = ClientRectangle;
                if (vOn) rc.Width -= vScroll.Width;
                if (hOn) rc.Height -= hScroll.Height;
                return rc;
            }
        }

        private int FixedRows => Math.Min(rows.Fixed, rows.Count);
        private int FixedCols => Math.Min(cols.Fixed, cols.Count);

        /// <summary>Left edge and width of each column on screen (width 0 when hidden).</summary>
        private void ColumnLayout(int[] xs, int[] ws, int areaWidth, int scrollX, bool extendLast)
        {
            int x = 0, last = -1;
            for (int c = 0; c < cols.Count; c++)
            {
                ws[c] = cols[c].Visible ? cols[c].Width : 0;
                if (cols[c].Visible) last = c;
            }
            for (int c = 0; c < cols.Count; c++)
            {
                xs[c] = x - (c >= FixedCols ? scrollX : 0);
                x += ws[c];
            }
            if (extendLast && last >= 0 && x < areaWidth) ws[last] += areaWidth - x;
        }

        private int TotalWidth()
        {
            int w = 0;
            foreach (Column c in cols) if (c.Visible) w += c.Width;
            return w;
        }

        private int TopRow => FixedRows + (vOn ? vScroll.Value : 0);

        private Rectangle CellBounds(int r, int c)
        {
            var xs = new int[cols.Count];
            var ws = new int[cols.Count];
            Rectangle area = CellArea;
            ColumnLayout(xs, ws, area.Width, hOn ? hScroll.Value : 0, ExtendLastCol);
            int y = 0;
            for (int i = 0; i < FixedRows; i++)
            {
                if (i == r) return new Rectangle(xs[c], y, ws[c], rows[i].ActualHeight);
                y += rows[i].ActualHeight;
            }
            for (int i = TopRow; i < rows.Count && y < area.Height; i++)
            {
                if (i == r) return new Rectangle(xs[c], y, ws[c], rows[i].ActualHeight);
                y += rows[i].ActualHeight;
            }
            return Rectangle.Empty;
        }

        private void HitTest(Point p, out int r, out int c)
        {
            r = c = -1;
            Rectangle area = CellArea;
            if (!area.Contains(p)) return;
            var xs = new int[cols.Count];
            var ws = new int[cols.Count];
            ColumnLayout(xs, ws, area.Width, hOn ? hScroll.Value : 0, ExtendLastCol);
            int fw = FixedWidth(ws);
            for (int i = p.X < fw ? 0 : FixedCols; i < (p.X < fw ? FixedCols : cols.Count); i++)
                if (ws[i] > 0 && p.X >= xs[i] && p.X < xs[i] + ws[i]) { c = i; break; }
            int y = 0;
            for (int i = 0; i < FixedRows; i++)
            {
                if (p.Y < y + rows[i].ActualHeight) { r = i; return; }
                y += rows[i].ActualHeight;
            }
            for (int i = TopRow; i < rows.Count; i++)
            {
                if (p.Y < y + rows[i].ActualHeight) { r = i; return; }
                y += rows[i].ActualHeight;
            }
        }

        private int FixedWidth(int[] ws)
        {
            int w = 0;
            for (int c = 0; c < FixedCols; c++) w += ws[c];
            return w;
        }

        private int VisibleRowCount(int from)
        {
            int h = CellArea.Height, n = 0;
            for (int i = 0; i < FixedRows; i++) h -= rows[i].ActualHeight;
            for (int i = from; i < rows.Count && h >= rows[i].ActualHeight; i++) { h -= rows[i].ActualHeight; n++; }
            return Math.Max(n, 1);
        }

        private void UpdateScrollBars()
        {
            if (!IsHandleCreated && Parent == null) return;
            int scrollable = rows.Count - FixedRows;
            int height = ClientSize.Height;
            foreach (Row r in rows.list) height -= r.ActualHeight;
            bool needH = TotalWidth() > ClientSize.Width;
            bool needV = height < (needH ? hScroll.Height : 0);
            if (needV && !needH) needH = TotalWidth() > ClientSize.Width - vScroll.Width;
            hScroll.Visible = hOn = needH;
            vScroll.Visible = vOn = needV;
            if (needV)
            {
                int page = VisibleRowCount(TopRow);
                vScroll.Minimum = 0;
                vScroll.LargeChange = page;
                vScroll.Maximum = Math.Max(scrollable - 1, 0);
                if (vScroll.Value > Math.Max(scrollable - page, 0)) vScroll.Value = Math.Max(scrollable - page, 0);
            }
            else vScroll.Value = 0;
            if (needH)
            {
                hScroll.Minimum = 0;
                hScroll.LargeChange = Math.Max(CellArea.Width, 1);
                hScroll.Maximum = TotalWidth();
            }
            else hScroll.Value = 0;
        }

        private void ScrollIntoView(int r)
        {
            if (r < FixedRows || !vOn) return;
            int first = TopRow;
            if (r < first) vScroll.Value = r - FixedRows;
            else
            {
                int page = VisibleRowCount(first);
                if (r >= first + page) vScroll.Value = Math.Min(r - FixedRows - page + 1, vScroll.Maximum);
            }
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            UpdateScrollBars();
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            UpdateScrollBars();
        }

        // ---- drawing (screen and printer share DrawRow) ----

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            Rectangle area = CellArea;
            var xs = new int[cols.Count];
            var ws = new int[cols.Count];
            ColumnLayout(xs, ws, area.Width, hOn ? hScroll.Value : 0, ExtendLastCol);
            g.SetClip(area);
            int y = 0;
            for (int i = 0; i < FixedRows; i++) { DrawRow(g, Font, i, y, xs, ws, false); y += rows[i].ActualHeight; }
            for (int i = TopRow; i < rows.Count && y < area.Height; i++)
            {
                DrawRow(g, Font, i, y, xs, ws, i == row);
                y += rows[i].ActualHeight;
            }
            g.ResetClip();
            if (borderStyle == BorderStyleEnum.FixedSingle)
                g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
        }

        private void DrawRow(Graphics g, Font font, int r, int y, int[] xs, int[] ws, bool selected)
        {
            Row rowObj = rows[r];
            int h = rowObj.ActualHeight;
            bool merge = AllowMerging != AllowMergingEnum.None && rowObj.AllowMerging;
            int fixedWidth = 0;
            for (int c = 0; c < FixedCols; c++) fixedWidth += ws[c];
            // Scrolling cells first, then the fixed columns over them.
            for (int pass = 0; pass < 2; pass++)
            {
                for (int c = pass == 0 ? FixedCols : 0; c < (pass == 0 ? cols.Count : FixedCols); c++)
                {
                    if (ws[c] == 0) continue;
                    string text = Convert.ToString(rowObj[c], CultureInfo.CurrentCulture);
                    int last = c, width = ws[c];
                    if (merge && c >= FixedCols && text != "" && cols[c].AllowMerging)
                        while (last + 1 < cols.Count && cols[last + 1].AllowMerging &&
                               (ws[last + 1] == 0 || Convert.ToString(rowObj[last + 1]) == text))
                            width += ws[++last];
                    var rc = new Rectangle(xs[c], y, width, h);
                    if (pass == 0 && rc.Right <= fixedWidth) { c = last; continue; }
                    bool isFixed = r < FixedRows || c < FixedCols;
                    Brush back = isFixed ? SystemBrushes.Control : selected ? SystemBrushes.Highlight : SystemBrushes.Window;
                    Brush fore = !isFixed && selected ? SystemBrushes.HighlightText : SystemBrushes.WindowText;
                    g.FillRectangle(back, rc);
                    g.DrawRectangle(SystemPens.ControlDark, rc.X, rc.Y, rc.Width, rc.Height);
                    double num;
                    var sf = new StringFormat(StringFormatFlags.NoWrap)
                    {
                        LineAlignment = StringAlignment.Center,
                        Trimming = StringTrimming.EllipsisCharacter,
                        Alignment = !isFixed && last == c && double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, out num)
                            ? StringAlignment.Far : (isFixed && r < FixedRows || last > c ? StringAlignment.Center : StringAlignment.Near)
                    };
                    g.DrawString(text, font, fore, new RectangleF(rc.X + 2, rc.Y, rc.Width - 4, rc.Height), sf);
                    if (ShowCursor && c == 0 && r == row && r >= FixedRows && selected)
                    {
                        int cy = rc.Y + h / 2;
                        g.FillPolygon(SystemBrushes.ControlText, new[] { new Point(rc.X + 4, cy - 4), new Point(rc.X + 8, cy), new Point(rc.X + 4, cy + 4) });
                    }
                    c = last;
                }
            }
        }

        // ---- mouse and keyboard ----

        protected override void OnMouseMove(MouseEventArgs e)
        {
            HitTest(e.Location, out mouseRow, out mouseCol);
            base.OnMouseMove(e);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            HitTest(e.Location, out mouseRow, out mouseCol);
            if (editRow >= 0) FinishEditing();
            Focus();
            if (e.Button == MouseButtons.Left && mouseRow >= FixedRows)
                Select(mouseRow, mouseCol >= FixedCols ? mouseCol : col);
            base.OnMouseDown(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            HitTest(e.Location, out mouseRow, out mouseCol);
            base.OnMouseUp(e);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            HitTest(e.Location, out mouseRow, out mouseCol);
            base.OnMouseDoubleClick(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if (vOn)
            {
                int max = Math.Max(vScroll.Maximum - vScroll.LargeChange + 1, 0);
                vScroll.Value = Math.Max(0, Math.Min(max, vScroll.Value - Math.Sign(e.Delta) * 3));
            }
            base.OnMouseWheel(e);
        }

        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right:
                case Keys.PageUp: case Keys.PageDown: case Keys.Home: case Keys.End:
                    return true;
            }
            return base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            int first = FixedRows, last = rows.Count - 1;
            if (last < first) return;
            int target = row;
            switch (e.KeyCode)
            {
                case Keys.Up: target = Math.Max(first, row - 1); break;
                case Keys.Down: target = Math.Min(last, Math.Max(first, row + 1)); break;
                case Keys.PageUp: target = Math.Max(first, row - VisibleRowCount(TopRow)); break;
                case Keys.PageDown: target = Math.Min(last, Math.Max(first, row + VisibleRowCount(TopRow))); break;
                case Keys.Home: target = first; break;
                case Keys.End: target = last; break;
                case Keys.Left: if (col > FixedCols) Col = col - 1; return;
                case Keys.Right: if (NextVisibleCol(col) >= 0) Col = NextVisibleCol(col); return;
                case Keys.F2:
                case Keys.Enter:
                    if (AllowEditing && col >= 0 && col < cols.Count && cols[col].AllowEditing && row >= first) StartEditing();
                    return;
                default: return;
            }
            Row = target;
        }

        // ---- printing ----

        /// <summary>
        /// Prints the grid through a PrintDocument named title: PrintParameters.Header on top of
        /// each page (HeaderFont), the fixed rows repeated on each page, the Footer at the bottom.
        /// </summary>
        public void PrintGrid(string title, PrintGridFlags flags)
        {
            FinishEditing();
            var doc = new PrintDocument { DocumentName = title ?? "" };
            List<int[]> pages = null;
            int page = 0;
            doc.BeginPrint += (s, e) => { pages = null; page = 0; };
            doc.PrintPage += (s, e) =>
            {
                if (pages == null) pages = PaginateForPrint(e.Graphics, e.MarginBounds, flags);
                PrintPage(e, pages, page, flags);
                page++;
                e.HasMorePages = page < pages.Count;
            };
            if ((flags & PrintGridFlags.ShowPreviewDialog) != 0)
            {
                using (var dlg = new PrintPreviewDialog { Document = doc, Text = title })
                {
                    dlg.WindowState = FormWindowState.Maximized;
                    dlg.ShowDialog(FindForm());
                }
            }
            else if ((flags & PrintGridFlags.ShowPrintDialog) != 0)
            {
                using (var dlg = new PrintDialog { Document = doc, UseEXDialog = true })
                    if (dlg.ShowDialog(FindForm()) == DialogResult.OK) doc.Print();
            }
            else doc.Print();
        }

        private const float ScreenDpi = 96f;

        // Print layout works in screen pixels; the page is drawn scaled from pixels to hundredths of an inch.
        private float PrintScale(Rectangle margin, PrintGridFlags flags, int headerHeight, int footerHeight)
        {
            float pageW = margin.Width * ScreenDpi / 100f, pageH = margin.Height * ScreenDpi / 100f;
            float scale = 1f;
            int total = TotalWidth();
            if ((flags & (PrintGridFlags.FitToPageWidth | PrintGridFlags.FitToPage)) != 0 && total > 0)
                scale = pageW / total;
            if ((flags & PrintGridFlags.FitToPage) != 0)
            {
                int h = 0;
                foreach (Row r in rows.list) h += r.ActualHeight;
                if (h > 0) scale = Math.Min(scale, (pageH - headerHeight - footerHeight) / h);
            }
            return scale;
        }

        private Font WorldFont(Font f) => new Font(f.FontFamily, f.SizeInPoints * ScreenDpi / 72f, f.Style, GraphicsUnit.World);

        private int TextHeight(Graphics g, string text, Font f, int width)
        {
            if (string.IsNullOrEmpty(text)) return 0;
            using (Font wf = WorldFont(f))
                return (int)Math.Ceiling(g.MeasureString(text, wf, width).Height) + 6;
        }

        /// <summary>Splits the data rows into pages: each entry is {first row, last row}.</summary>
        private List<int[]> PaginateForPrint(Graphics g, Rectangle margin, PrintGridFlags flags)
        {
            int pageW = (int)(margin.Width * ScreenDpi / 100f);
            int headerH = TextHeight(g, PrintParameters.Header, PrintParameters.HeaderFont ?? Font, pageW);
            int footerH = TextHeight(g, PrintParameters.Footer, Font, pageW);
            float scale = PrintScale(margin, flags, headerH, footerH);
            float avail = (margin.Height * ScreenDpi / 100f - headerH - footerH) / scale;
            int fixedH = 0;
            for (int i = 0; i < FixedRows; i++) fixedH += rows[i].ActualHeight;
            var pages = new List<int[]>();
            int start = FixedRows;
            while (true)
            {
                float used = fixedH;
                int end = start;
                while (end < rows.Count && (end == start || used + rows[end].ActualHeight <= avail)) used += rows[end++].ActualHeight;
                pages.Add(new[] { start, end - 1 });
                if (end >= rows.Count) break;
                start = end;
            }
            return pages;
        }

        private void PrintPage(PrintPageEventArgs e, List<int[]> pages, int page, PrintGridFlags flags)
        {
            Graphics g = e.Graphics;
            Rectangle margin = e.MarginBounds;
            int pageW = (int)(margin.Width * ScreenDpi / 100f);
            int pageH = (int)(margin.Height * ScreenDpi / 100f);
            Font headerFont = PrintParameters.HeaderFont ?? Font;
            int headerH = TextHeight(g, PrintParameters.Header, headerFont, pageW);
            int footerH = TextHeight(g, PrintParameters.Footer, Font, pageW);
            float scale = PrintScale(margin, flags, headerH, footerH);

            System.Drawing.Drawing2D.GraphicsState state = g.Save();
            g.TranslateTransform(margin.Left, margin.Top);
            g.ScaleTransform(100f / ScreenDpi, 100f / ScreenDpi);
            using (Font hf = WorldFont(headerFont))
                if (headerH > 0) g.DrawString(PrintParameters.Header, hf, Brushes.Black, new RectangleF(0, 0, pageW, headerH));
            using (Font ff = WorldFont(Font))
                if (footerH > 0)
                    g.DrawString(string.Format(PrintParameters.Footer, page + 1, pages.Count), ff, Brushes.Black,
                                 new RectangleF(0, pageH - footerH + 4, pageW, footerH));

            g.TranslateTransform(0, headerH);
            g.ScaleTransform(scale, scale);
            var xs = new int[cols.Count];
            var ws = new int[cols.Count];
            ColumnLayout(xs, ws, (int)(pageW / scale), 0, (flags & PrintGridFlags.ExtendLastCol) != 0);
            using (Font cf = WorldFont(Font))
            {
                int y = 0;
                for (int i = 0; i < FixedRows; i++) { DrawRow(g, cf, i, y, xs, ws, false); y += rows[i].ActualHeight; }
                for (int i = pages[page][0]; i <= pages[page][1] && i < rows.Count; i++) { DrawRow(g, cf, i, y, xs, ws, false); y += rows[i].ActualHeight; }
            }
            g.Restore(state);
        }

        // ---- Excel ----

        /// <summary>
        /// Writes the visible columns to path as a SpreadsheetML 2003 workbook with one sheet named
        /// sheetName; fixed rows and columns only with FileFlags.IncludeFixedCells.
        /// </summary>
        public void SaveExcel(string path, string sheetName, FileFlags flags)
        {
            FinishEditing();
            bool withFixed = (flags & FileFlags.IncludeFixedCells) != 0;
            var settings = new XmlWriterSettings { Indent = true, Encoding = new UTF8Encoding(false) };
            const string ns = "urn:schemas-microsoft-com:office:spreadsheet";
            using (XmlWriter w = XmlWriter.Create(path, settings))
            {
                w.WriteStartDocument();
                w.WriteProcessingInstruction("mso-application", "progid=\"Excel.Sheet\"");
                w.WriteStartElement("", "Workbook", ns);
                w.WriteAttributeString("xmlns", "ss", null, ns);
                w.WriteStartElement("", "Worksheet", ns);
                w.WriteAttributeString("ss", "Name", ns, sheetName);
                w.WriteStartElement("", "Table", ns);
                for (int r = withFixed ? 0 : FixedRows; r < rows.Count; r++)
                {
                    w.WriteStartElement("", "Row", ns);
                    for (int c = withFixed ? 0 : FixedCols; c < cols.Count; c++)
                    {
                        if (!cols[c].Visible) continue;
                        object v = rows[r][c];
                        w.WriteStartElement("", "Cell", ns);
                        if (v != null && !(v is string s && s == ""))
                        {
                            bool number = v is int || v is long || v is short || v is double || v is float || v is decimal;
                            w.WriteStartElement("", "Data", ns);
                            w.WriteAttributeString("ss", "Type", ns, number ? "Number" : "String");
                            w.WriteString(number ? Convert.ToString(v, CultureInfo.InvariantCulture) : v.ToString());
                            w.WriteEndElement();
                        }
                        w.WriteEndElement();
                    }
                    w.WriteEndElement();
                }
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndElement();
                w.WriteEndDocument();
            }
        }
    }
}
