/*
 * Keeps an in-memory catalogue of lab exams, services and visits and looks up entries by current
 * or old code. The static constructor fills the list once, from the first use of the class, with
 * one query against the datibase database. Entries are tagged '0' for exams, '1' for services and
 * '3' for visits. The list is never reloaded afterwards.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

    public class prestazioni
    {
        static List<prestazione_dordalix> elenco;

        static prestazioni()
        {
            caricaElenco();
        }
        private static void caricaElenco()
        {
            SqlCommand cmd = new SqlCommand();
            cmd.CommandText = "SELECT Codice, Descrizione, CodiceOld, '0' as Tipo FROM EsamiLab UNION ALL\r\n" +
                              "                            SELECT CodicePrest as codice, Descrizione, CodiceOld, '1' as Tipo FROM Prestazioni UNION ALL\r\n" +
                              "                            SELECT Codice, Descrizione, CodiceOld, '3' as Tipo FROM Visite";
            elenco = new List<prestazione_dordalix>();
            foreach (DataRow dr in database.getDataTableFromCmdDatibase(ref cmd).Rows)
            {
                elenco.Add(new prestazione_dordalix() { 
                codice=dr["codice"].ToString(),
                descrizione = dr["Descrizione"].ToString(),
                codiceOld=dr["CodiceOld"].ToString(),
                tipo=dr["Tipo"].ToString()});
            }
        }

        public static prestazione_dordalix getPrestazioneFromCodice(string codice)
        {
            // Trims only the argument, so stored codes with spaces around them do not match. Find
            // returns the first match or null, and a null argument throws.
            return elenco.Find(x => x.codice == codice.Trim());
        }
        public static prestazione_dordalix getPrestazioneFromCodiceOld(string codice)
        {
            return elenco.Find(x => x.codiceOld == codice.Trim());
        }
    }
