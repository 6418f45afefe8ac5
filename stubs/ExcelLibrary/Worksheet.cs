// Stand-in for ExcelLibrary.SpreadSheet.Worksheet (ExcelLibrary, not served): a named sheet whose
// cells Workbook.Save writes through NPOI.
namespace ExcelLibrary.SpreadSheet
{
    public class Worksheet
    {
        private readonly string name;
        private readonly CellCollection cells = new CellCollection();

        public Worksheet(string name)
        {
            this.name = name;
        }

        public string Name
        {
            get { return name; }
        }

        public CellCollection Cells
        {
            get { return cells; }
        }
    }
}
