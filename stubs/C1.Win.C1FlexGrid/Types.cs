// Stand-in for the commercial grid control's types (stubs/README.md): only what WelvoVik names.
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid
{
    /// <summary>
    /// Declares the grid control's enums, style, event-argument and row and column types as plain
    /// data. Styles sit in one dictionary whose names ignore case, and its indexer gives null for a
    /// name never added. Row and column counts are read from the owning grid, and setting either
    /// Count passes the new value, with the other current count, to the grid's ResizeCells.
    /// </summary>
    public enum AllowDraggingEnum { None, Columns, Rows, Both }
    public enum AllowResizingEnum { None, Columns, Rows, Both, ColumnsUniform }
    public enum AllowSortingEnum { None, SingleColumn }
    [Flags] public enum EditFlags { None = 0 }
    public enum HighLightEnum { Never, Always, WithFocus }
    public enum KeyActionEnum { None, MoveDown, MoveAcross }
    public enum TextAlignEnum { LeftCenter, CenterCenter, RightCenter }
    [Flags] public enum FileFlags { None = 0, IncludeFixedCells = 1 }

    /// <summary>A named style: how a cell shows (Format, TextAlign) and edits (DataType, ComboList, Editor).</summary>
    public class CellStyle
    {
        internal CellStyle(string name) { Name = name; }
        public string Name { get; private set; }
        public Type DataType { get; set; }
        public string Format { get; set; }
        public string ComboList { get; set; }
        public Control Editor { get; set; }
        public TextAlignEnum? TextAlign { get; set; }
    }

    public class CellStyleCollection
    {
        private readonly Dictionary<string, CellStyle> styles = new Dictionary<string, CellStyle>(StringComparer.OrdinalIgnoreCase);

        /// <summary>Adds a style; a name already present gives the existing style.</summary>
        public CellStyle Add(string name)
        {
            CellStyle style;
            if (!styles.TryGetValue(name, out style))
            {
                style = new CellStyle(name);
                styles[name] = style;
            }
            return style;
        }

        public CellStyle this[string name]
        {
            get { CellStyle style; return styles.TryGetValue(name, out style) ? style : null; }
        }
    }

    public class CellRange
    {
        public int r1, c1, r2, c2;
    }

    public class RowColEventArgs : EventArgs
    {
        public RowColEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; private set; }
        public int Col { get; private set; }
        public bool Cancel { get; set; }
    }
    public delegate void RowColEventHandler(object sender, RowColEventArgs e);

    public class KeyPressEditEventArgs : KeyPressEventArgs
    {
        public KeyPressEditEventArgs(int row, int col, char keyChar) : base(keyChar) { Row = row; Col = col; }
        public int Row { get; private set; }
        public int Col { get; private set; }
    }
    public delegate void KeyPressEditEventHandler(object sender, KeyPressEditEventArgs e);

    public class RangeEventArgs : EventArgs
    {
        public CellRange OldRange { get; set; }
        public CellRange NewRange { get; set; }
        public bool Cancel { get; set; }
    }

    public class GetErrorInfoEventArgs : EventArgs
    {
        public GetErrorInfoEventArgs(int row, int col) { Row = row; Col = col; ErrorText = ""; }
        public int Row { get; private set; }
        public int Col { get; private set; }
        public string ErrorText { get; set; }
    }
    public delegate void GetErrorInfoEventHandler(object sender, GetErrorInfoEventArgs e);

    public class Column
    {
        public int Width { get; set; } = 60;
        public TextAlignEnum TextAlign { get; set; } = TextAlignEnum.LeftCenter;
        public TextAlignEnum TextAlignFixed { get; set; } = TextAlignEnum.CenterCenter;
    }

    public class RowCollection
    {
        private readonly C1FlexGrid grid;
        internal RowCollection(C1FlexGrid owner) { grid = owner; }
        public int Count { get { return grid.RowCount; } set { grid.ResizeCells(value, grid.ColCount); } }
        public int Fixed { get; set; } = 1;
        public int Frozen { get; set; }
        public int DefaultSize { get; set; } = 19;
    }

    public class ColumnCollection
    {
        private readonly C1FlexGrid grid;
        internal readonly List<Column> Items = new List<Column>();
        internal ColumnCollection(C1FlexGrid owner) { grid = owner; }
        public int Count { get { return grid.ColCount; } set { grid.ResizeCells(grid.RowCount, value); } }
        public int Fixed { get; set; } = 1;
        public int Frozen { get; set; }
        public Column this[int index] { get { return Items[index]; } }
    }
}
