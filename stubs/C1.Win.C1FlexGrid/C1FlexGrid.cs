// Stand-in for the commercial grid control (stubs/README.md). A plain Windows Forms grid that
// shows cells (row, col) with fixed rows and columns, named styles, in-place editing and error
// marks, holding only the members WelvoVik calls. Its Excel members are in C1FlexGrid.Excel.cs.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid : Control, ISupportInitialize
    {
        private object[,] cells = new object[0, 0];
        private CellStyle[,] cellStyles = new CellStyle[0, 0];
        private readonly VScrollBar vScroll = new VScrollBar();
        private readonly HScrollBar hScroll = new HScrollBar();
        private readonly ToolTip errorTip = new ToolTip { ShowAlways = true };
        private int editRow = -1, editCol = -1;
        private bool ownEditor;
        private string tipText = "";

        public C1FlexGrid()
        {
            Rows = new RowCollection(this);
            Cols = new ColumnCollection(this);
            Styles = new CellStyleCollection();
            Styles.Add("Normal");
            Styles.Add("Fixed");
            AllowEditing = true;
            MouseRow = MouseCol = -1;
            ResizeCells(50, 10);
            vScroll.Dock = DockStyle.Right;
            hScroll.Dock = DockStyle.Bottom;
            vScroll.ValueChanged += (s, e) => Invalidate();
            hScroll.ValueChanged += (s, e) => Invalidate();
            Controls.Add(vScroll);
            Controls.Add(hScroll);
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint | ControlStyles.Selectable, true);
        }

        public RowCollection Rows { get; private set; }
        public ColumnCollection Cols { get; private set; }
        public CellStyleCollection Styles { get; private set; }
        public AllowDraggingEnum AllowDragging { get; set; }
        public AllowResizingEnum AllowResizing { get; set; }
        public AllowSortingEnum AllowSorting { get; set; }
        public bool AllowEditing { get; set; }
        public EditFlags EditOptions { get; set; }
        public HighLightEnum HighLight { get; set; }
        public KeyActionEnum KeyActionTab { get; set; }
        public bool ShowErrors { get; set; }
        public bool ShowSort { get; set; }
        public int Row { get; set; }
        public int Col { get; set; }
        public int MouseRow { get; private set; }
        public int MouseCol { get; private set; }
        /// <summary>The control editing the current cell, or null when no cell is being edited.</summary>
        public Control Editor { get; private set; }

        public event RowColEventHandler AfterEdit;
        public event RowColEventHandler LeaveEdit;
        /// <summary>Raised when the editor's text changes; Row, Col and Editor give the cell and its text.</summary>
        public event EventHandler ChangeEdit;
        /// <summary>Raised for each key pressed in the editor; Handled refuses the key.</summary>
        public event KeyPressEditEventHandler KeyPressEdit;
        public event GetErrorInfoEventHandler GetCellErrorInfo;

        internal int RowCount { get { return cells.GetLength(0); } }
        internal int ColCount { get { return cells.GetLength(1); } }

        /// <summary>"Count,Fixed[,width...]": the number of columns, of fixed columns, and their widths.</summary>
        public string ColumnInfo
        {
            get
            {
                string info = ColCount + "," + Cols.Fixed;
                foreach (Column c in Cols.Items) info += "," + c.Width;
                return info;
            }
            set
            {
                string[] parts = (value ?? "").Split(',');
                if (parts.Length < 2) return;
                ResizeCells(RowCount, int.Parse(parts[0].Trim()));
                Cols.Fixed = int.Parse(parts[1].Trim());
                for (int i = 2; i < parts.Length && i - 2 < ColCount; i++)
                    Cols[i - 2].Width = int.Parse(parts[i].Trim());
            }
        }

        /// <summary>"Name[:Align];...": the named styles to create, each with an optional text alignment.</summary>
        public string StyleInfo
        {
            get { return ""; }
            set
            {
                foreach (string entry in (value ?? "").Split(';'))
                {
                    string[] parts = entry.Split(':');
                    if (parts[0].Trim() == "") continue;
                    CellStyle style = Styles.Add(parts[0].Trim());
                    if (parts.Length > 1)
                        style.TextAlign = (TextAlignEnum)Enum.Parse(typeof(TextAlignEnum), parts[1].Trim());
                }
            }
        }

        public object this[int row, int col]
        {
            get { return cells[row, col]; }
            set { cells[row, col] = value; Invalidate(); }
        }

        internal void ResizeCells(int rows, int cols)
        {
            object[,] newCells = new object[rows, cols];
            CellStyle[,] newStyles = new CellStyle[rows, cols];
            for (int r = 0; r < Math.Min(rows, RowCount); r++)
                for (int c = 0; c < Math.Min(cols, ColCount); c++)
                {
                    newCells[r, c] = cells[r, c];
                    newStyles[r, c] = cellStyles[r, c];
                }
            cells = newCells;
            cellStyles = newStyles;
            while (Cols.Items.Count < cols) Cols.Items.Add(new Column());
            if (Cols.Items.Count > cols) Cols.Items.RemoveRange(cols, Cols.Items.Count - cols);
            UpdateScrollBars();
            Invalidate();
        }

        /// <summary>Gives the cell the named style; a name no style has leaves the cell as it is.</summary>
        public void SetCellStyle(int row, int col, string styleName)
        {
            CellStyle style = Styles[styleName];
            if (style != null) cellStyles[row, col] = style;
            Invalidate();
        }

        /// <summary>Empties every cell and drops the cells' styles.</summary>
        public void Clear()
        {
            cells = new object[RowCount, ColCount];
            cellStyles = new CellStyle[RowCount, ColCount];
            Invalidate();
        }

        public void Select(int row, int col)
        {
            Row = row;
            Col = col;
            int firstRow = Math.Max(Rows.Fixed, Rows.Frozen);
            if (row >= firstRow) vScroll.Value = Math.Min(Math.Max(vScroll.Minimum, row - firstRow), vScroll.Maximum);
            if (col >= Cols.Fixed) hScroll.Value = Math.Min(Math.Max(hScroll.Minimum, col - Cols.Fixed), hScroll.Maximum);
            Invalidate();
        }

        public void BeginInit() { }
        public void EndInit() { UpdateScrollBars(); }

        /// <summary>The text a cell shows: its value in its style's Format and DataType.</summary>
        public string GetDisplayText(int row, int col)
        {
            object value = cells[row, col];
            if (value == null) return "";
            CellStyle style = cellStyles[row, col];
            if (style == null || string.IsNullOrEmpty(style.Format)) return Convert.ToString(value);
            object typed = Coerce(value, style.DataType);
            IFormattable formattable = typed as IFormattable;
            return formattable != null ? formattable.ToString(style.Format, CultureInfo.CurrentCulture) : Convert.ToString(value);
        }

        private static object Coerce(object value, Type type)
        {
            if (type == null || type == typeof(string) || value == null || type.IsInstanceOfType(value)) return value;
            try
            {
                return Convert.ChangeType(value, type, CultureInfo.CurrentCulture);
            }
            catch (Exception)
            {
                return value;
            }
        }

        // ---------------------------------------------------------------- layout and painting

        private int FirstScrollRow { get { return Math.Max(Rows.Fixed, Rows.Frozen) + vScroll.Value; } }
        private int FirstScrollCol { get { return Cols.Fixed + hScroll.Value; } }

        private void UpdateScrollBars()
        {
            vScroll.Maximum = Math.Max(0, RowCount - Math.Max(Rows.Fixed, Rows.Frozen) - 1);
            hScroll.Maximum = Math.Max(0, ColCount - Cols.Fixed - 1);
            vScroll.LargeChange = 10;
            hScroll.LargeChange = 1;
        }

        /// <summary>The rows on screen, top to bottom: fixed and frozen rows, then the scrolled ones.</summary>
        private System.Collections.Generic.IEnumerable<int> VisibleRows()
        {
            int top = Math.Max(Rows.Fixed, Rows.Frozen);
            for (int r = 0; r < Math.Min(top, RowCount); r++) yield return r;
            for (int r = FirstScrollRow; r < RowCount; r++) yield return r;
        }

        private System.Collections.Generic.IEnumerable<int> VisibleCols()
        {
            for (int c = 0; c < Math.Min(Cols.Fixed, ColCount); c++) yield return c;
            for (int c = FirstScrollCol; c < ColCount; c++) yield return c;
        }

        private Rectangle CellBounds(int row, int col)
        {
            int y = 0;
            foreach (int r in VisibleRows())
            {
                if (r == row) break;
                y += Rows.DefaultSize;
                if (y > Height) return Rectangle.Empty;
            }
            int x = 0;
            foreach (int c in VisibleCols())
            {
                if (c == col) return new Rectangle(x, y, Cols[c].Width, Rows.DefaultSize);
                x += Cols[c].Width;
                if (x > Width) break;
            }
            return Rectangle.Empty;
        }

        private bool HitTest(Point p, out int row, out int col)
        {
            row = col = -1;
            int y = 0;
            foreach (int r in VisibleRows())
            {
                if (p.Y < y + Rows.DefaultSize) { row = r; break; }
                y += Rows.DefaultSize;
                if (y > Height) break;
            }
            int x = 0;
            foreach (int c in VisibleCols())
            {
                if (p.X < x + Cols[c].Width) { col = c; break; }
                x += Cols[c].Width;
                if (x > Width) break;
            }
            return row >= 0 && col >= 0;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            g.Clear(BackColor);
            int clientWidth = Width - vScroll.Width, clientHeight = Height - hScroll.Height;
            int y = 0;
            foreach (int r in VisibleRows())
            {
                if (y > clientHeight) break;
                int x = 0;
                foreach (int c in VisibleCols())
                {
                    if (x > clientWidth) break;
                    Rectangle rect = new Rectangle(x, y, Cols[c].Width, Rows.DefaultSize);
                    PaintCell(g, r, c, rect);
                    x += Cols[c].Width;
                }
                y += Rows.DefaultSize;
            }
        }

        private void PaintCell(Graphics g, int r, int c, Rectangle rect)
        {
            bool isFixed = r < Rows.Fixed || c < Cols.Fixed;
            bool selected = !isFixed && r == Row && c == Col && (HighLight == HighLightEnum.Always || (HighLight == HighLightEnum.WithFocus && Focused));
            using (Brush back = new SolidBrush(isFixed ? SystemColors.Control : selected ? SystemColors.Highlight : BackColor))
                g.FillRectangle(back, rect);
            g.DrawRectangle(SystemPens.ControlDark, rect.X, rect.Y, rect.Width - 1, rect.Height - 1);
            CellStyle style = cellStyles[r, c];
            TextAlignEnum align = style != null && style.TextAlign.HasValue ? style.TextAlign.Value
                : isFixed ? Cols[c].TextAlignFixed : Cols[c].TextAlign;
            TextFormatFlags flags = TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis |
                (align == TextAlignEnum.RightCenter ? TextFormatFlags.Right : align == TextAlignEnum.CenterCenter ? TextFormatFlags.HorizontalCenter : TextFormatFlags.Left);
            TextRenderer.DrawText(g, GetDisplayText(r, c), Font, rect, selected ? SystemColors.HighlightText : ForeColor, flags);
            if (ErrorText(r, c) != "")
                g.FillPolygon(Brushes.Red, new[] { new Point(rect.Right - 8, rect.Y), new Point(rect.Right, rect.Y), new Point(rect.Right, rect.Y + 8) });
        }

        /// <summary>The text GetCellErrorInfo gives cell (r, c); "" without ShowErrors or a handler, and for a fixed cell.</summary>
        private string ErrorText(int r, int c)
        {
            if (!ShowErrors || r < Rows.Fixed || c < Cols.Fixed || GetCellErrorInfo == null) return "";
            GetErrorInfoEventArgs args = new GetErrorInfoEventArgs(r, c);
            GetCellErrorInfo(this, args);
            return args.ErrorText ?? "";
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            Invalidate();
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            int value = vScroll.Value - Math.Sign(e.Delta) * 3;
            vScroll.Value = Math.Min(Math.Max(vScroll.Minimum, value), vScroll.Maximum);
        }

        // ---------------------------------------------------------------- mouse and editing

        protected override void OnMouseMove(MouseEventArgs e)
        {
            int r, c;
            HitTest(e.Location, out r, out c);
            MouseRow = r;
            MouseCol = c;
            string text = ErrorText(r, c);
            if (text != tipText)
            {
                tipText = text;
                errorTip.SetToolTip(this, text);
            }
            base.OnMouseMove(e);
        }

        /// <summary>A click moves the cursor to the clicked cell before the MouseDown handlers run.</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            Focus();
            int r, c;
            if (HitTest(e.Location, out r, out c))
            {
                MouseRow = r;
                MouseCol = c;
                if (r >= Rows.Fixed && c >= Cols.Fixed)
                {
                    FinishEditing(true);
                    Row = r;
                    Col = c;
                    Invalidate();
                }
            }
            base.OnMouseDown(e);
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            StartEditing();
        }

        protected override bool IsInputKey(Keys keyData)
        {
            Keys key = keyData & Keys.KeyCode;
            return key == Keys.Up || key == Keys.Down || key == Keys.Left || key == Keys.Right || key == Keys.Tab || base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            switch (e.KeyCode)
            {
                case Keys.F2: case Keys.Enter: StartEditing(); return;
                case Keys.Up: MoveTo(Row - 1, Col); return;
                case Keys.Down: MoveTo(Row + 1, Col); return;
                case Keys.Left: MoveTo(Row, Col - 1); return;
                case Keys.Right: case Keys.Tab: MoveTo(Row, Col + 1); return;
            }
        }

        private void MoveTo(int row, int col)
        {
            if (row < Rows.Fixed || row >= RowCount || col < Cols.Fixed || col >= ColCount) return;
            Select(row, col);
        }

        /// <summary>Opens the cell's editor: the style's Editor, a combo box for a ComboList, else a text box.</summary>
        public void StartEditing()
        {
            if (!AllowEditing || !Enabled || Editor != null) return;
            int r = Row, c = Col;
            if (r < Rows.Fixed || r >= RowCount || c < Cols.Fixed || c >= ColCount) return;
            Rectangle rect = CellBounds(r, c);
            if (rect.IsEmpty) return;
            CellStyle style = cellStyles[r, c];
            string text = GetDisplayText(r, c);
            Control editor;
            if (style != null && style.Editor != null)
            {
                editor = style.Editor;
                NumericUpDown nud = editor as NumericUpDown;
                decimal number;
                if (nud != null && decimal.TryParse(text, out number))
                    nud.Value = Math.Min(Math.Max(number, nud.Minimum), nud.Maximum);
                else
                    editor.Text = text;
            }
            else if (style != null && !string.IsNullOrEmpty(style.ComboList))
            {
                ComboBox combo = new ComboBox();
                string list = style.ComboList;
                // A list that starts with "|" also takes typed text.
                combo.DropDownStyle = list.StartsWith("|") ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList;
                foreach (string item in list.TrimStart('|').Split('|')) combo.Items.Add(item);
                if (combo.DropDownStyle == ComboBoxStyle.DropDownList) combo.SelectedItem = text; else combo.Text = text;
                editor = combo;
            }
            else
            {
                editor = new TextBox { Text = text, BorderStyle = BorderStyle.None };
            }
            editRow = r;
            editCol = c;
            ownEditor = style == null || style.Editor != editor;
            Editor = editor;
            editor.Bounds = rect;
            editor.Enabled = true;
            editor.KeyDown += EditorKeyDown;
            editor.Leave += EditorLeave;
            editor.TextChanged += EditorTextChanged;
            editor.KeyPress += EditorKeyPress;
            Controls.Add(editor);
            editor.BringToFront();
            editor.Focus();
        }

        private void EditorKeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter) { FinishEditing(true); Focus(); e.Handled = true; }
            else if (e.KeyCode == Keys.Escape) { FinishEditing(false); Focus(); e.Handled = true; }
        }

        private void EditorLeave(object sender, EventArgs e)
        {
            FinishEditing(true);
        }

        /// <summary>After ChangeEdit, a cell in error keeps its mark beside the editor, and the editor shows the error text.</summary>
        private void EditorTextChanged(object sender, EventArgs e)
        {
            if (ChangeEdit != null) ChangeEdit(this, e);
            string text = ErrorText(editRow, editCol);
            Control editor = (Control)sender;
            editor.Width = CellBounds(editRow, editCol).Width - (text == "" ? 0 : 8);
            errorTip.SetToolTip(editor, text);
            Invalidate();
        }

        private void EditorKeyPress(object sender, KeyPressEventArgs e)
        {
            if (KeyPressEdit == null) return;
            KeyPressEditEventArgs args = new KeyPressEditEventArgs(editRow, editCol, e.KeyChar);
            KeyPressEdit(this, args);
            e.Handled = args.Handled;
        }

        /// <summary>Closes the editor; with commit the typed text, in the style's DataType and Format, becomes the cell value.</summary>
        public void FinishEditing(bool commit)
        {
            Control editor = Editor;
            if (editor == null) return;
            int r = editRow, c = editCol;
            Editor = null;
            editor.KeyDown -= EditorKeyDown;
            editor.Leave -= EditorLeave;
            editor.TextChanged -= EditorTextChanged;
            editor.KeyPress -= EditorKeyPress;
            errorTip.SetToolTip(editor, "");
            if (commit)
            {
                CellStyle style = cellStyles[r, c];
                NumericUpDown nud = editor as NumericUpDown;
                string text = nud != null ? nud.Value.ToString("F" + nud.DecimalPlaces, CultureInfo.CurrentCulture) : editor.Text;
                object value = text;
                if (style != null && style.DataType != null && style.DataType != typeof(string) && text != "")
                {
                    object typed = Coerce(text, style.DataType);
                    IFormattable formattable = typed as IFormattable;
                    if (typed != (object)text && formattable != null)
                        value = string.IsNullOrEmpty(style.Format) ? formattable.ToString(null, CultureInfo.CurrentCulture) : formattable.ToString(style.Format, CultureInfo.CurrentCulture);
                }
                cells[r, c] = value;
            }
            Controls.Remove(editor);
            if (ownEditor) editor.Dispose();
            if (LeaveEdit != null) LeaveEdit(this, new RowColEventArgs(r, c));
            if (commit && AfterEdit != null) AfterEdit(this, new RowColEventArgs(r, c));
            Invalidate();
        }

        protected override void OnPaintBackground(PaintEventArgs e) { }

        protected override void Dispose(bool disposing)
        {
            if (disposing) errorTip.Dispose();
            base.Dispose(disposing);
        }
    }
}
