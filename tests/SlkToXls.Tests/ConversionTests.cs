/*
 * Tests the SYLK-to-xls converter end to end. Each test writes an .slk into its own temp folder,
 * calls the program's entry point through reflection with the source and target paths, and checks
 * both the console text and the 'Foglio 1' sheet of the written workbook. The constructor creates
 * the folder and sets the Italian culture on the test thread; Dispose deletes the folder. The
 * cases cover ordinary cells, coordinates carried over between records, the E end line, bad
 * records the run skips, and errors that stop the run before any file is written.
 */
using System;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Threading;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using Xunit;

namespace SlkToXls.Tests
{
    // Runs SlkToXls through its own Main (the entry point of SlkToXls.exe), as a command line would,
    // and reads the written .xls back with NPOI. One class: Main writes to the shared Console.
    public class ConversionTests : IDisposable
    {
        private readonly string folder;

        public ConversionTests()
        {
            // xUnit builds a new instance for every test, so each test gets its own GUID folder
            // and in.slk and out.xls never collide.
            folder = Path.Combine(Path.GetTempPath(), "slktoxls-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            // The program reads dates the Italian way (the scripts set LANG=it_IT.UTF-8).
            Thread.CurrentThread.CurrentCulture = new CultureInfo("it-IT");
        }

        public void Dispose()
        {
            Directory.Delete(folder, true);
        }

        private string Slk(string body)
        {
            string path = Path.Combine(folder, "in.slk");
            // The test strings use \n; the file gets \r\n line ends.
            File.WriteAllText(path, body.Replace("\n", "\r\n"));
            return path;
        }

        private string Output
        {
            get { return Path.Combine(folder, "out.xls"); }
        }

        private static string RunMain(params string[] args)
        {
            // The entry point is Main, static, so it is invoked with no target and one string[]
            // argument holding the command-line arguments.
            MethodInfo main = Assembly.Load("SlkToXls").EntryPoint;
            TextWriter console = Console.Out;
            StringWriter captured = new StringWriter();
            // Console output goes to a StringWriter for the call and is restored in finally even
            // when Main throws; the captured text is returned.
            Console.SetOut(captured);
            try
            {
                main.Invoke(null, new object[] { args });
            }
            finally
            {
                Console.SetOut(console);
            }
            return captured.ToString();
        }

        private ISheet ReadBack()
        {
            using (FileStream stream = File.OpenRead(Output))
            {
                // HSSFWorkbook reads the whole file in its constructor, so the sheet stays usable
                // after the stream is closed and Dispose can delete the file.
                return new HSSFWorkbook(stream).GetSheet("Foglio 1");
            }
        }

        private static ICell CellAt(ISheet sheet, int row, int col)
        {
            IRow r = sheet.GetRow(row);
            // A missing row or cell gives null, which the tests use to show nothing was written
            // there.
            return r == null ? null : r.GetCell(col);
        }

        [Fact]
        public void ConvertsSylkListToXls()
        {
            // Y and X are 1-based here and 0-based in NPOI, so Y2;X3 lands at row 1, column 2.
            // Quoted K is text, unquoted K a number (12,5 in the it-IT culture), and @ a date. The
            // last record has no Y and stays on row 2, giving column 5.
            string input = Slk("ID;PWXL;N;E\n" +
                               "C;Y1;X1;K\"NOME PAZIENTE\"\n" +
                               "C;Y1;X2;K\"Data Inizio Assistenza\"\n" +
                               "C;Y2;X1;K\"ROSSI MARIO\"\n" +
                               "C;Y2;X2;K\"04/03/2020\"\n" +
                               "C;Y2;X3;K12,5\n" +
                               "C;Y2;X4;@25/12/2019\n" +
                               "C;Y2;X5;K1.25\n" +
                               "C;X6;@01/02/2020\n" +
                               "E\n");

            string printed = RunMain(input, Output);

            Assert.Equal("Operazione completata.", printed.Trim());
            ISheet sheet = ReadBack();
            Assert.Equal("NOME PAZIENTE", CellAt(sheet, 0, 0).StringCellValue);
            Assert.Equal("Data Inizio Assistenza", CellAt(sheet, 0, 1).StringCellValue);
            Assert.Equal("ROSSI MARIO", CellAt(sheet, 1, 0).StringCellValue);
            Assert.Equal("04/03/2020", CellAt(sheet, 1, 1).StringCellValue);
            Assert.Equal(12.5, CellAt(sheet, 1, 2).NumericCellValue);
            ICell date = CellAt(sheet, 1, 3);
            Assert.True(DateUtil.IsCellDateFormatted(date));
            Assert.Equal(new DateTime(2019, 12, 25), date.DateCellValue);
            Assert.Equal("DD/MM/YYYY", date.CellStyle.GetDataFormatString());
            // A decimal point reads as one too; a date is read from its own field, here the third.
            Assert.Equal(1.25, CellAt(sheet, 1, 4).NumericCellValue);
            Assert.Equal(new DateTime(2020, 2, 1), CellAt(sheet, 1, 5).DateCellValue);
        }

        // Coordinates carry over from the previous record; a line holding only E ends the data.
        [Theory]
        [InlineData("C;Y3;X2;K\"a\"\nC;X4;K\"b\"\nE\n", 2, 3, "b")]
        [InlineData("C;Y3;X2;K\"a\"\nC;Y5;K\"b\"\nE\n", 4, 1, "b")]
        [InlineData("C;Y3;X2;K\"a\"\nE\nC;Y1;X1;K\"dopo\"\n", 2, 1, "a")]
        public void KeepsCoordinatesAndStopsAtE(string records, int row, int col, string value)
        {
            // First case: a lands at (2,1), then X4 keeps Y3 and puts b at (2,3). Second case: Y5
            // keeps X2, giving (4,1). Third case: the record after E is never read. No record uses
            // Y1;X1, so (0,0) stays empty.
            RunMain(Slk("ID;PWXL;N;E\n" + records), Output);

            ISheet sheet = ReadBack();
            Assert.Equal(value, CellAt(sheet, row, col).StringCellValue);
            Assert.Null(CellAt(sheet, 0, 0));
        }

        // A bad X or Y drops the rest of its record; a bad date drops only that field. The run goes on.
        [Theory]
        [InlineData("C;Y2;Xq;K\"b\"", "Valore X errato alla riga:    C;Y2;Xq;K\"b\"", false)]
        [InlineData("C;Yz;X2;K\"b\"", "Valore Y errato alla riga:    C;Yz;X2;K\"b\"", false)]
        [InlineData("C;Y2;X2;@31/02/2020;K\"b\"", "Valore DATA errato alla riga:    C;Y2;X2;@31/02/2020;K\"b\"", true)]
        public void ReportsBadRecordAndGoesOn(string record, string message, bool restOfRecordRead)
        {
            // The bad record sits between good records on rows 1 and 3, so the c read back from
            // row 3 shows the run went on. Only in the date case is the K after the bad field
            // still written at (1,1).
            string printed = RunMain(Slk("ID;PWXL;N;E\nC;Y1;X1;K\"a\"\n" + record + "\nC;Y3;X1;K\"c\"\nE\n"), Output);

            Assert.Equal(new[] { message, "Operazione completata." },
                         printed.Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries));
            ISheet sheet = ReadBack();
            Assert.Equal("c", CellAt(sheet, 2, 0).StringCellValue);
            Assert.Equal(restOfRecordRead, CellAt(sheet, 1, 1) != null);
        }

        // Errors that stop the conversion: nothing is written.
        [Theory]
        [InlineData(null, 1, "Numero di parametri non valido: utilizzo  SlkToXls [sorgente] [destinazione]")]
        [InlineData(null, 2, "Impossibile trovare il file specificato.")]
        [InlineData("ID;PWXL;N\nC;Y1;X1;K\"a\"\nE\n", 2, "Formato file non riconosciuto.")]
        [InlineData("ID;PWXL;N;E\nC;Y1;X1;Kabc\nE\n", 2, "Errore: ")]
        [InlineData("ID;PWXL;N;E\nC;Y1;X0;K\"a\"\nE\n", 2, "Errore: ")]
        public void StopsWithoutWriting(string content, int argCount, string message)
        {
            // A null content names a file never written, for the not-found case; a single argument
            // gives the usage message.
            string input = content == null ? Path.Combine(folder, "manca.slk") : Slk(content);
            string[] args = argCount == 2 ? new[] { input, Output } : new[] { input };

            string printed = RunMain(args);

            // StartsWith because "Errore: " is followed by the text of the error that stopped the
            // run.
            Assert.StartsWith(message, printed);
            // Each case stops before anything is saved, so the output file must not exist.
            Assert.False(File.Exists(Output));
        }
    }
}
