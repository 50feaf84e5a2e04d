// The grid stand-in's Excel members (stubs/README.md), handed on to NPOI: Excel 97-2003 .xls,
// one sheet per grid; with IncludeFixedCells cell (r, c) of the sheet is cell (r, c) of the grid.
using System;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid
    {
        public string[] LoadExcelSheetNames(string fileName)
        {
            IWorkbook book = OpenWorkbook(fileName);
            string[] names = new string[book.NumberOfSheets];
            for (int i = 0; i < names.Length; i++) names[i] = book.GetSheetName(i);
            return names;
        }

        /// <summary>Fills the grid with the sheet, sized to it (keeping the fixed rows and columns); a sheet the workbook lacks throws.</summary>
        public void LoadExcel(string fileName, string sheetName, FileFlags flags)
        {
            ISheet sheet = OpenWorkbook(fileName).GetSheet(sheetName);
            if (sheet == null) throw new ArgumentException("The workbook has no sheet " + sheetName);
            int rowOffset = (flags & FileFlags.IncludeFixedCells) != 0 ? 0 : Rows.Fixed;
            int colOffset = (flags & FileFlags.IncludeFixedCells) != 0 ? 0 : Cols.Fixed;
            int rows = sheet.LastRowNum + 1, cols = 0;
            for (int r = 0; r < rows; r++)
            {
                IRow row = sheet.GetRow(r);
                if (row != null) cols = Math.Max(cols, row.LastCellNum);
            }
            ResizeCells(Math.Max(rows + rowOffset, Rows.Fixed), Math.Max(cols + colOffset, Cols.Fixed));
            Clear();
            for (int r = 0; r < rows; r++)
            {
                IRow row = sheet.GetRow(r);
                if (row == null) continue;
                for (int c = 0; c < row.LastCellNum; c++)
                {
                    ICell cell = row.GetCell(c);
                    if (cell != null) cells[r + rowOffset, c + colOffset] = CellValue(cell, cell.CellType);
                }
            }
            Invalidate();
        }

        /// <summary>Writes the grid as the sheet sheetName: into the workbook already in the file, replacing a sheet of that name, or into a new one.</summary>
        public void SaveExcel(string fileName, string sheetName, FileFlags flags)
        {
            IWorkbook book = File.Exists(fileName) ? OpenWorkbook(fileName) : new HSSFWorkbook();
            int existing = book.GetSheetIndex(sheetName);
            if (existing >= 0) book.RemoveSheetAt(existing);
            ISheet sheet = book.CreateSheet(sheetName);
            int rowOffset = (flags & FileFlags.IncludeFixedCells) != 0 ? 0 : Rows.Fixed;
            int colOffset = (flags & FileFlags.IncludeFixedCells) != 0 ? 0 : Cols.Fixed;
            for (int r = rowOffset; r < RowCount; r++)
            {
                IRow row = sheet.CreateRow(r - rowOffset);
                for (int c = colOffset; c < ColCount; c++)
                {
                    // An empty cell is written blank, so the sheet keeps the grid's size.
                    object value = cells[r, c];
                    ICell cell = row.CreateCell(c - colOffset);
                    if (value == null) continue;
                    if (value is string) cell.SetCellValue((string)value);
                    else if (value is bool) cell.SetCellValue((bool)value);
                    else if (value is IConvertible && !(value is DateTime) && !(value is char)) cell.SetCellValue(Convert.ToDouble(value));
                    else cell.SetCellValue(Convert.ToString(value));
                }
            }
            using (FileStream file = File.Create(fileName)) book.Write(file);
        }

        private static IWorkbook OpenWorkbook(string fileName)
        {
            using (FileStream file = File.OpenRead(fileName)) return new HSSFWorkbook(file);
        }

        private static object CellValue(ICell cell, CellType type)
        {
            switch (type)
            {
                case CellType.String: return cell.StringCellValue;
                case CellType.Numeric: return cell.NumericCellValue;
                case CellType.Boolean: return cell.BooleanCellValue;
                case CellType.Formula: return CellValue(cell, cell.CachedFormulaResultType);
                default: return null;
            }
        }
    }
}
