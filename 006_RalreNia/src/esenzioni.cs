/*
 * Manages exemption rows in the Ticket table of the doctor catalog. It lists current and expired
 * exemptions, counts them, updates expiry and related fields, and inserts new rows numbered with
 * the table-wide maximum Pr plus one. It also rebuilds the list of services linked to an exemption
 * in datibase.dbo.esenzioni, after mapping the exemption code to an ID through
 * datibase.dbo.tickettab, and reads print codes from that same lookup table. Every query goes
 * through the static database helpers, so database.initialize must have run first. The datibase
 * tables are reached by three-part names over the doctor-catalog connection.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public class esenzioni
    {

        public esenzioni()
    {
    }
        /// <summary>
        /// Lists every patient whose exemption expires after now, joined with names from the
        /// patient registry and sorted by surname then first name (columns 2 and 3). Dates are
        /// returned as day/month/year text through style 103. Rows with a NULL Scadenza are left
        /// out, because a comparison with NULL is never true, whereas getEsenzioniPaziente keeps
        /// them explicitly.
        /// </summary>
        public static DataTable getListaEsenti()
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT a.codice as cf, a.cognome, a.nome, CodEse AS Codice_esenzione, Patologia, CONVERT(varchar, Scadenza, 103) AS Scadenza, convert(varchar, t.datainizio, 103) as datainizioF
                            FROM         Ticket as t inner join [anagrafica pazienti] as a on a.codice=t.codice
                            where scadenza>getdate()
                            order by 2,3";
            
            return database.getDataTableFromCmd(ref dbcmd);
        }
        /// <summary>
        /// Same list restricted to the single patient code CF, bound as VarChar(16).
        /// </summary>
        public static DataTable getListaEsentiPerCF(string CF)
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT a.codice as cf, a.cognome, a.nome, CodEse AS Codice_esenzione, Patologia, CONVERT(varchar, Scadenza, 103) AS Scadenza, convert(varchar, t.datainizio, 103) as datainizioF
                            FROM         Ticket as t inner join [anagrafica pazienti] as a on a.codice=t.codice
                            where scadenza>getdate() and a.codice=@cf
                            order by 2,3";
            dbcmd.Parameters.Add("cf", SqlDbType.VarChar, 16);
            dbcmd.Parameters["cf"].Value = CF;

            return database.getDataTableFromCmd(ref dbcmd);
        }
        /// <summary>
        /// Returns one patient's exemptions that either have no expiry or expire later than now,
        /// latest expiry first, with the expiry formatted as day/month/year text.
        /// </summary>
        public static DataTable getEsenzioniPaziente(string codice)
        {
            SqlCommand dbcmd = new SqlCommand();
            // An empty code is replaced by -1 before binding, so the query runs with that value
            // instead of an empty string.
            if (codice == "")
                codice = "-1";
            dbcmd.CommandText = @"SELECT     CodEse AS Codice, Patologia, CONVERT(varchar, Scadenza, 103) AS Scadenza, Tipo AS [Ass./Parz.], Reddito
                            FROM         Ticket
                            where codice=@codice and (Scadenza is null or scadenza > getdate())
                            order by scadenza desc";
            dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            dbcmd.Parameters["codice"].Value = codice;
            return database.getDataTableFromCmd(ref dbcmd);
        }
        /// <summary>
        /// Expired exemptions only, meaning Scadenza strictly before now. Rows with a NULL Scadenza
        /// appear here never, and only in getEsenzioniPaziente.
        /// </summary>
        public static DataTable getEsenzioniPazienteScadute(string codice)
        {
            SqlCommand dbcmd = new SqlCommand();
            if (codice == "")
                codice = "-1";
            dbcmd.CommandText = @"SELECT     CodEse AS Codice, Patologia, CONVERT(varchar, Scadenza, 103) AS Scadenza, Tipo AS [Ass./Parz.], Reddito
                            FROM         Ticket
                            where codice=@codice and scadenza < getdate()
                            order by scadenza desc";
            dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            dbcmd.Parameters["codice"].Value = codice;
            return database.getDataTableFromCmd(ref dbcmd);
        }
        /// <summary>
        /// Counts the same set of rows that getEsenzioniPaziente returns, with the same empty-code
        /// handling. COUNT(*) always gives one int row, so the unboxing cast matches.
        /// </summary>
        public static Int32 getNumEsenzioniPaziente(string codice)
        {
            SqlCommand dbcmd = new SqlCommand();
            if (codice == "")
                codice = "-1";
            dbcmd.CommandText = @"SELECT     count(*)
                            FROM         Ticket
                            where (scadenza is null or scadenza > getdate()) and codice=@codice";
            dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            dbcmd.Parameters["codice"].Value = codice;
            DataTable dt = database.getDataTableFromCmd(ref dbcmd);
            if (dt.Rows.Count > 0)
                return (Int32)dt.Rows[0][0];
            else
                return 0;
        }
        /// <summary>
        /// Maps an exemption code to its ID in datibase.dbo.tickettab through the nuovocod column,
        /// returning -1 when no row matches. The unboxing cast requires ID to be an SQL int.
        /// </summary>
        private static Int32 getCodiceDordalixEsenzione(string codice)
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT     ID
                            FROM         datibase.dbo.tickettab
                            where nuovocod=@codice";
            dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 10);
            dbcmd.Parameters["codice"].Value = codice;
            DataTable dt = database.getDataTableFromCmd(ref dbcmd);
            if (dt.Rows.Count > 0)
                return (Int32)dt.Rows[0][0];
            else
                return -1;
        }

        /// <summary>
        /// Updates the start date, expiry, income flag and last-editor fields of one Ticket row,
        /// found by patient code, exemption code and current expiry. The old expiry text is
        /// converted to DateTime when sent, so it must denote exactly the stored value, otherwise
        /// no row changes and false is returned.
        /// </summary>
        public static bool aggiornaEsenzione(string codice_fiscale, string codice_esenzione, string data_inizio, string vecchia_scadenza, string nuova_scadenza, string cod_regionale, String reddito)
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"UPDATE ticket set datainizio=@datainizio, scadenza=@scadenza, time_update=getdate(), user_update=@codice_medico, reddito=@reddito where codice=@cf and codese=@codice_esenzione and scadenza=@old_scadenza";
            dbcmd.Parameters.Add("cf", SqlDbType.VarChar, 16);
            dbcmd.Parameters.Add("codice_esenzione", SqlDbType.VarChar, 10);
            dbcmd.Parameters.Add("old_scadenza", SqlDbType.DateTime);
            dbcmd.Parameters.Add("scadenza", SqlDbType.DateTime);
            dbcmd.Parameters.Add("datainizio", SqlDbType.SmallDateTime);
            dbcmd.Parameters.Add("reddito", SqlDbType.VarChar, 1);
            dbcmd.Parameters["cf"].Value = codice_fiscale;
            dbcmd.Parameters["codice_esenzione"].Value = codice_esenzione;
            dbcmd.Parameters["old_scadenza"].Value = vecchia_scadenza;
            // An empty new expiry is stored as a fixed far-future date parsed with the current
            // culture, which must read the day before the month for that string to convert.
            if (string.IsNullOrEmpty(nuova_scadenza))
                dbcmd.Parameters["scadenza"].Value = Convert.ToDateTime("31/12/3000");
            else
                dbcmd.Parameters["scadenza"].Value = Convert.ToDateTime(nuova_scadenza);

            // A missing start date is stored as NULL; any other text is handed to the
            // SmallDateTime parameter and converted when the command runs.
            if (!string.IsNullOrEmpty(data_inizio))
                dbcmd.Parameters["datainizio"].Value = data_inizio;
            else
                dbcmd.Parameters["datainizio"].Value = DBNull.Value;
            dbcmd.Parameters.Add("codice_medico", SqlDbType.VarChar, 6);
            dbcmd.Parameters["codice_medico"].Value = cod_regionale;
            // Any reddito other than S, including null, stores R, while S stores NULL; for
            // example, N gives R.
            if (reddito != "S")
                dbcmd.Parameters["reddito"].Value = "R";
            else
                dbcmd.Parameters["reddito"].Value = DBNull.Value;
            return database.Execute(ref dbcmd) != 0;

        }
        /// <summary>
        /// Changes only the expiry of one row, keyed as in aggiornaEsenzione, and returns true when
        /// a row was updated.
        /// </summary>
        public static bool aggiornaScadenzaEsenzione(string codice_fiscale, string codice_esenzione, string vecchia_scadenza, string nuova_scadenza, string cod_regionale)
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"UPDATE ticket set scadenza=@scadenza, time_update=getdate(), user_update=@codice_medico where codice=@cf and codese=@codice_esenzione and scadenza=@old_scadenza";
            dbcmd.Parameters.Add("cf", SqlDbType.VarChar, 16);
            dbcmd.Parameters.Add("codice_esenzione", SqlDbType.VarChar, 10);
            dbcmd.Parameters.Add("old_scadenza", SqlDbType.DateTime);
            dbcmd.Parameters.Add("scadenza", SqlDbType.DateTime);
            dbcmd.Parameters["cf"].Value = codice_fiscale;
            dbcmd.Parameters["codice_esenzione"].Value = codice_esenzione;
            dbcmd.Parameters["old_scadenza"].Value = vecchia_scadenza;
            // Here the far-future fallback string is bound unconverted and turned into a DateTime
            // by the provider when the command runs. Only an exactly empty string triggers it.
            if (nuova_scadenza == "")
                dbcmd.Parameters["scadenza"].Value = "31/12/3000";
            else
                dbcmd.Parameters["scadenza"].Value = nuova_scadenza;
            dbcmd.Parameters.Add("codice_medico", SqlDbType.VarChar, 6);
            dbcmd.Parameters["codice_medico"].Value = cod_regionale;
            return database.Execute(ref dbcmd) != 0;
        }
        public static bool aggiungiEsenzione(string codice_fiscale, string codice_esenzione, string patologia, string data_inizio, string data_fine, string cod_regionale, String reddito)
        {

            // Pr is read in a separate query before the insert, as the maximum over the whole
            // Ticket table plus one, not per patient.
            Int32 pr = getNextPr();

            SqlCommand dbcmd = new SqlCommand();
            // Both Numero and CodEse receive the exemption code, UtenteInserimento is a fixed
            // literal, and Note is NULL.
            dbcmd.CommandText = @"INSERT INTO [dbo].[Ticket]
                                   ([Codice]
                                   ,[Pr]
                                   ,[Patologia]
                                   ,[Scadenza]
                                   ,[Numero]
                                   ,[CodEse]
                                   ,[TIME_UPDATE]
                                   ,[USER_UPDATE]
                                   ,[Tipo]
                                   ,[Reddito]
                                   ,[DataInizio]
                                   ,[UtenteInserimento]
                                   ,[Note])
                             VALUES
                                   (@cf,
                                   @pr,
                                   @patologia,
                                   @scadenza,
                                   @codice_esenzione,
                                   @codice_esenzione,
                                   GETDATE(),
                                   @codice_medico,
                                   @tipo,
                                   @reddito,
                                   @data_inizio,
                                   'Regione Telbelia',
                                   null)";
            dbcmd.Parameters.Add("cf", SqlDbType.VarChar, 16);
            dbcmd.Parameters.Add("pr", SqlDbType.Int);
            dbcmd.Parameters.Add("patologia", SqlDbType.VarChar, 255);
            dbcmd.Parameters.Add("scadenza", SqlDbType.DateTime);
            dbcmd.Parameters.Add("codice_esenzione", SqlDbType.VarChar, 10);
            dbcmd.Parameters.Add("codice_medico", SqlDbType.VarChar, 6);
            dbcmd.Parameters.Add("tipo", SqlDbType.VarChar, 1);
            dbcmd.Parameters.Add("reddito", SqlDbType.VarChar, 1);
            dbcmd.Parameters.Add("data_inizio", SqlDbType.SmallDateTime);
            dbcmd.Parameters["cf"].Value = codice_fiscale;
            dbcmd.Parameters["pr"].Value = pr;
            dbcmd.Parameters["patologia"].Value = patologia;
            // A missing end date stores the same far-future fallback string that
            // aggiornaScadenzaEsenzione uses.
            if (String.IsNullOrEmpty(data_fine))
                dbcmd.Parameters["scadenza"].Value = "31/12/3000";
            else
                dbcmd.Parameters["scadenza"].Value = data_fine;
            dbcmd.Parameters["codice_esenzione"].Value = codice_esenzione;
            dbcmd.Parameters["codice_medico"].Value = cod_regionale;
            Int32 param;
            // Tipo is P when the exemption code parses as an Int32 and A otherwise, so 048 gives P
            // and E01 gives A. The char is bound to a VarChar(1) parameter.
            dbcmd.Parameters["tipo"].Value = Int32.TryParse(codice_esenzione, out param) ? 'P' : 'A';
            if (!String.IsNullOrEmpty(data_inizio))
                dbcmd.Parameters["data_inizio"].Value = data_inizio;
            else
                dbcmd.Parameters["data_inizio"].Value = DBNull.Value;
            // Same income mapping as in aggiornaEsenzione: S stores NULL and every other value
            // stores R.
            if (reddito != "S")
                dbcmd.Parameters["reddito"].Value = "R";
            else
                dbcmd.Parameters["reddito"].Value = DBNull.Value;
            return database.Execute(ref dbcmd) != 0;

        }

        /// <summary>
        /// Replaces the set of services linked to an exemption in datibase.dbo.esenzioni. An
        /// exemption code with no tickettab ID returns before anything is touched. Otherwise all
        /// existing rows for that ID are deleted first, then one row is inserted per listed code
        /// that resolves, so a null list just clears the set. The delete and the inserts run as
        /// separate commands on separate connections.
        /// </summary>
        public static void aggiornaPrestazioniEsentiPerPatologia(string codice_esenzione, List<string> codici_prestazioni)
        {
            Int32 codice_esenzione_dordalix = getCodiceDordalixEsenzione(codice_esenzione);
            if (codice_esenzione_dordalix == -1)
                return;
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"delete
                            FROM         datibase.dbo.esenzioni
                            where codice=@codice";
            dbcmd.Parameters.Add("codice", SqlDbType.Int);
            dbcmd.Parameters["codice"].Value = codice_esenzione_dordalix;
            database.Execute(ref dbcmd);
            if (codici_prestazioni != null)
            {
                // Execute has disposed the delete command and set it to null, so a new one is
                // built. The insert command is created once and reused for every code, because
                // ExecuteNoClose leaves it alive and only the parameter values change.
                dbcmd = new SqlCommand();
                // Positional insert: the four values must match the column order of
                // datibase.dbo.esenzioni.
                dbcmd.CommandText = @"INSERT INTO  datibase.dbo.esenzioni values(@codice, @codice_esame, @codice_tipo, @codice_old)";
                dbcmd.Parameters.Add("codice", SqlDbType.Int);
                dbcmd.Parameters.Add("codice_esame", SqlDbType.VarChar, 10);
                dbcmd.Parameters.Add("codice_tipo", SqlDbType.Int);
                dbcmd.Parameters.Add("codice_old", SqlDbType.VarChar, 10);
                dbcmd.Parameters["codice"].Value = codice_esenzione_dordalix;
                foreach (string codice_esame in codici_prestazioni)
                {
                    prestazione_dordalix presta = prestazioni.getPrestazioneFromCodiceOld(codice_esame);
                    // Codes that getPrestazioneFromCodiceOld cannot resolve come back with a null
                    // codice and are skipped without error.
                    if (presta.codice != null)
                    {
                        dbcmd.Parameters["codice_esame"].Value = presta.codice;
                        dbcmd.Parameters["codice_tipo"].Value = presta.tipo;
                        dbcmd.Parameters["codice_old"].Value = presta.codiceOld;
                        database.ExecuteNoClose(ref dbcmd);
                    }
                }
            }

        }

        /// <summary>
        /// Returns the Codice_Stampa_Farmaci value for an exemption code from tickettab, or an
        /// empty string when no row matches. A NULL column also becomes empty, because
        /// DBNull.ToString returns an empty string.
        /// </summary>
        public static string getCodiceStampaEsenzioneFarmaci(string codice)
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT     Codice_Stampa_Farmaci
                            FROM         datibase.dbo.tickettab
                            where nuovocod=@codice";
            dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 10);
            dbcmd.Parameters["codice"].Value = codice;
            DataTable dt = database.getDataTableFromCmd(ref dbcmd);
            if (dt.Rows.Count > 0)
                return dt.Rows[0][0].ToString();
            else
                return "";

        }
        /// <summary>
        /// Same lookup for Codice_Stampa_Prestazioni, with the same empty-string results for a
        /// missing row or a NULL value.
        /// </summary>
        public static string getCodiceStampaEsenzionePrestazioni(string codice)
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT     Codice_Stampa_Prestazioni
                            FROM         datibase.dbo.tickettab
                            where nuovocod=@codice";
            dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 10);
            dbcmd.Parameters["codice"].Value = codice;
            DataTable dt = database.getDataTableFromCmd(ref dbcmd);
            if (dt.Rows.Count > 0)
                return dt.Rows[0][0].ToString();
            else
                return "";

        }
        /// <summary>
        /// Gives the next Ticket Pr: with the highest Pr at 41 it returns 42, and on an empty table
        /// coalesce turns the NULL maximum into 1. Convert.ToInt32 accepts whatever integer type
        /// the MAX expression yields.
        /// </summary>
        static Int32 getNextPr()
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT coalesce(MAX(Pr)+1,1) from Ticket";
            DataTable dt = database.getDataTableFromCmd(ref dbcmd);
            if (dt.Rows.Count > 0)
                return Convert.ToInt32(dt.Rows[0][0]);
            else
                return 1;

        }
}
