// Stand-in for ExcelLibrary.SpreadSheet.Cell (ExcelLibrary, not served): a value (text, number or
// date) with an optional number format, written into an NPOI cell.
using System;
using NPOI.SS.UserModel;

namespace ExcelLibrary.SpreadSheet
{
    public class Cell
    {
        private readonly object value;
        private readonly string format;

        public Cell(object value)
        {
            this.value = value;
        }

        public Cell(object value, string format)
        {
            this.value = value;
            this.format = format;
        }

        internal string Format
        {
            get { return format; }
        }

        internal void WriteTo(ICell cell)
        {
            if (value == null)
                return;
            if (value is string)
                cell.SetCellValue((string)value);
            else if (value is DateTime)
                cell.SetCellValue((DateTime)value);
            else if (value is bool)
                cell.SetCellValue((bool)value);
            else if (value is IConvertible && !(value is char))
                cell.SetCellValue(Convert.ToDouble(value));
            else
                cell.SetCellValue(value.ToString());
        }
    }
}
