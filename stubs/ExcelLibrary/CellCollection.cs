// Stand-in for ExcelLibrary.SpreadSheet.CellCollection (ExcelLibrary, not served): the sheet's cells
// by [row, column], zero-based, within the limits of an .xls sheet.
using System;
using System.Collections.Generic;

namespace ExcelLibrary.SpreadSheet
{
    public class CellCollection
    {
        // BIFF8 (.xls) sheet limits: 65536 rows, 256 columns.
        private const int MaxRows = 65536;
        private const int MaxColumns = 256;

        private readonly SortedDictionary<long, Cell> cells = new SortedDictionary<long, Cell>();

        public Cell this[int row, int col]
        {
            get
            {
                Cell cell;
                cells.TryGetValue(Key(row, col), out cell);
                return cell;
            }
            set
            {
                cells[Key(row, col)] = value;
            }
        }

        internal IEnumerable<KeyValuePair<long, Cell>> Entries
        {
            get { return cells; }
        }

        private static long Key(int row, int col)
        {
            if (row < 0 || row >= MaxRows)
                throw new ArgumentOutOfRangeException("row", "Invalid row number (" + row + ") outside allowable range (0.." + (MaxRows - 1) + ")");
            if (col < 0 || col >= MaxColumns)
                throw new ArgumentOutOfRangeException("col", "Invalid column index (" + col + ") outside allowable range (0.." + (MaxColumns - 1) + ")");
            return ((long)row << 16) | (long)col;
        }
    }
}
