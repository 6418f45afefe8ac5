/*
 * Converts a text file of semicolon-separated cell records into a one-sheet Excel workbook. Main
 * checks that there are exactly two arguments and that the source file exists. processFile then
 * checks the header and passes each later line to processLine until it reads a line equal to "E"
 * or reaches the end of the stream, and then saves the sheet. processLine reads a record's fields
 * in order. It updates the shared static x and y and writes values at that position, so K and @
 * fields use the last X and Y seen, even from an earlier line.
 */
using System;
using ExcelLibrary.SpreadSheet;
using System.IO;

namespace SlkToXls
{
    class Program
    {
        //Variabili da usare all'interno del programma
        private static int x;
        private static int y;
        
        //Punto d'ingresso all'utility
        static void Main(string[] args)
        {
            //Controllo dei parametri di ingresso
            if (args.Length != 2)
            {
                Console.WriteLine("Numero di parametri non valido: utilizzo  SlkToXls [sorgente] [destinazione]");
                return;
            }

            //Controllo esistenza del file
            if (File.Exists(args[0]) == false)
            {
                Console.WriteLine("Impossibile trovare il file specificato.");
                return;
            }

            //Esecuzione conversione dei dati
            processFile(args[0], args[1]);
        }

        private static void processFile(string inputFileName, string outputFileName)
        {
            Workbook excel = new Workbook();
            Worksheet sheet = new Worksheet("Foglio 1");

            try
            {
                //Apertura del file
                using (StreamReader reader = new StreamReader(inputFileName))
                {
                    //Controllo header
                    string line = reader.ReadLine();
                    // The first line must match this header exactly. Any other first line, or an
                    // empty file, prints the message and writes no output.
                    if (line != "ID;PWXL;N;E")
                    {
                        reader.Close();
                        Console.WriteLine("Formato file non riconosciuto.");
                        return;
                    }

                    //Scorrimento del file
                    while (!reader.EndOfStream)
                    {
                        line = reader.ReadLine();
                        // A line of just "E" ends the data, and any lines after it are ignored.
                        if (line == "E")
                            break;

                        //Processamento riga
                        processLine(line, ref sheet);
                    }

                    //Save
                    excel.Worksheets.Add(sheet);
                    // The save is reached only if every line was processed without throwing. An
                    // exception from any line jumps to the catch, and no file is saved.
                    excel.Save(outputFileName);
                    Console.WriteLine("Operazione completata.");

                    //Close
                    reader.Close();
                }
            }
            catch (Exception ex)
            {
                Console.WriteLine("Errore: " + ex.Message);
            }
        }

        /// <summary>
        /// Only lines whose first field is "C" are handled; every other line is ignored.
        /// </summary>
        private static void processLine(string line, ref Worksheet excel)
        {
            //Legenda:
            //C; = record di cella
            //X = colonna
            //Y = riga
            //K = valore
            //@ = data

            //Split dei campi
            string[] fields = line.Split(';');

            //Record di cella?
            if (fields[0] == "C")
            {
                char tipoCampo;
                string outDataParameterString;

                for (int i = 1; i < fields.Length; i++)
                {
                    tipoCampo = char.Parse(fields[i].Substring(0, 1));

                    switch (tipoCampo)
                    {
                        case 'X':
                            // "X3" parses to 3 and is stored as column index 2. A non-numeric
                            // value prints a message and abandons the rest of this record.
                            if (!int.TryParse(fields[i].Substring(1), out x))
                            {
                                Console.WriteLine("Valore X errato alla riga:    " + line);
                                return;
                            }
                            //Indice a partire da zero
                            x--;
                            break;

                        case 'Y':
                            if (!int.TryParse(fields[i].Substring(1), out y))
                            {
                                Console.WriteLine("Valore Y errato alla riga:    " + line);
                                return;
                            }
                            //Indice a partire da zero
                            y--;
                            break;

                        case 'K':
                            outDataParameterString = fields[i].Substring(1);

                            //Testo
                            if (outDataParameterString.StartsWith("\""))
                                excel.Cells[y, x] = new Cell(outDataParameterString.Replace("\"", ""));
                            //Numero
                            else
                                excel.Cells[y, x] = new Cell(double.Parse(outDataParameterString.Replace(',', '.'), System.Globalization.CultureInfo.InvariantCulture));
                            break;

                        case '@':
                            //Data
                            DateTime outDataParameterDate;
                            // Uses the current culture. On failure, continue moves to the next
                            // field instead of abandoning the record as X and Y do.
                            if (!DateTime.TryParse(fields[i].Substring(1), out outDataParameterDate))
                            {
                                Console.WriteLine("Valore DATA errato alla riga:    " + line);
                                continue;
                            }
                            excel.Cells[y, x] = new Cell(outDataParameterDate, "DD/MM/YYYY");
                            break;
                    }
                }
            }
        }
    }
}
