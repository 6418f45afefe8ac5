// Stand-in for ExcelLibrary.SpreadSheet.Workbook (ExcelLibrary, not served): holds the worksheets and
// writes them as a BIFF8 .xls workbook through NPOI's HSSFWorkbook.
using System.Collections.Generic;
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace ExcelLibrary.SpreadSheet
{
    public class Workbook
    {
        private readonly List<Worksheet> worksheets = new List<Worksheet>();

        public List<Worksheet> Worksheets
        {
            get { return worksheets; }
        }

        public void Save(string file)
        {
            HSSFWorkbook book = new HSSFWorkbook();
            Dictionary<string, ICellStyle> styles = new Dictionary<string, ICellStyle>();
            IDataFormat formats = book.CreateDataFormat();

            foreach (Worksheet worksheet in worksheets)
            {
                ISheet sheet = book.CreateSheet(worksheet.Name);
                foreach (KeyValuePair<long, Cell> entry in worksheet.Cells.Entries)
                {
                    int row = (int)(entry.Key >> 16);
                    int col = (int)(entry.Key & 0xFFFF);
                    IRow sheetRow = sheet.GetRow(row) ?? sheet.CreateRow(row);
                    ICell cell = sheetRow.CreateCell(col);
                    entry.Value.WriteTo(cell);

                    if (!string.IsNullOrEmpty(entry.Value.Format))
                    {
                        ICellStyle style;
                        if (!styles.TryGetValue(entry.Value.Format, out style))
                        {
                            style = book.CreateCellStyle();
                            style.DataFormat = formats.GetFormat(entry.Value.Format);
                            styles.Add(entry.Value.Format, style);
                        }
                        cell.CellStyle = style;
                    }
                }
            }

            using (FileStream stream = new FileStream(file, FileMode.Create, FileAccess.Write))
            {
                book.Write(stream);
            }
        }
    }
}
