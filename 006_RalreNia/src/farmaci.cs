/*
 * Reads drug data by code from tables in the datibase database through
 * database.getDataTableFromCmd. getFarmacoFromCodice joins FarmDett with FarmATC and FarmPattivo
 * and copies the first row into a farmaco_dordalix. getMolecolaFromCodice reads one description
 * from FarmPattivo. Both use a parameterized SqlCommand and return a default value when nothing
 * matches.
 */
using System; 
using System.Data;
using System.Data.SqlClient;
using RalreNia;

namespace RalreNia
{
    public class farmaci
    {
        public static farmaco_dordalix getFarmacoFromCodice(string codice)
        {
            SqlCommand cmd = new SqlCommand();
            // A default struct, so its string fields stay null when no row is found.
            farmaco_dordalix retValue = new farmaco_dordalix();
            // The joins are written as WHERE conditions. A drug whose CodATC or CodPAtt has no
            // match in FarmATC or FarmPattivo gives no row at all.
            cmd.CommandText = @"SELECT [CodFarm]
                                  ,[Denominazione]
                                  ,[CodDitta]
                                  ,f.CodATC, a.descatc
                                  ,[CodNota]
                                  ,[Classe]
                                  ,[CodObb]
                                  ,[CodFormato]
                                  ,[CodTipoRic]
                                  ,[CodStup]
                                  ,[Prezzo]
                                  ,[CodEsenz]
                                  ,[CodPresc]
                                  ,[CodGruTer]
                                  ,f.CodPAtt, p.descpatt
                                  ,[NotaProdotto]
                                  ,[Euro]
                                  ,[GruppoEquivalenza]
                                  ,[FlagPHT]
                                  ,[FlagPianoterapeutico]
                                  ,[FlagMultiprescrizione]
                                  ,[NumeroMultiprescrizione]
                                  ,[FlagBrevetto]
                              FROM datibase.[dbo].[FarmDett] as F, datibase.[dbo].[FarmATC] as A, datibase.[dbo].[FarmPattivo] as P 
                            where CodFarm = @codice
                                    AND f.CodATC=A.CodATC AND P.codPAtt=F.codPatt";
            // VarChar parameter sized 9, so longer input values are truncated to that size.
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 9);
            cmd.Parameters["codice"].Value = codice;
            DataTable dt = database.getDataTableFromCmd(ref cmd);
            // Only the first row is read; any further matching rows are ignored.
            if (dt.Rows.Count > 0) {
                retValue.codice = dt.Rows[0]["CodFarm"].ToString();
                retValue.denominazione = dt.Rows[0]["Denominazione"].ToString();
                retValue.codiceATC = dt.Rows[0]["CodATC"].ToString() ?? "";
                retValue.descrizioneATC = dt.Rows[0]["descatc"].ToString() ?? "";
                retValue.codicePrincipioAttivo = dt.Rows[0]["CodPAtt"].ToString() ?? "";
                retValue.descrizionePrincipioAttivo = dt.Rows[0]["descpatt"].ToString() ?? "";
                retValue.classe = dt.Rows[0]["Classe"].ToString() ?? "";
                retValue.codiceNota = dt.Rows[0]["CodNota"].ToString() ?? "";
                retValue.gruppoEquivalenza = dt.Rows[0]["GruppoEquivalenza"].ToString() ?? "";
                // For example, a denominazione of "ABC*10 CPR" splits into "ABC" and "10 CPR", so
                // descrizioneEquivalente becomes the active-ingredient description, then '*', then
                // "10 CPR". Without a '*' the field stays null.
                string[] Tokens = retValue.denominazione.Split('*');
                if (Tokens.Length > 1)
                {
                   retValue.descrizioneEquivalente = retValue.descrizionePrincipioAttivo + '*' + Tokens[1];
                }
            }
            return retValue;
        }
        /// <summary>
        /// Returns descpatt of the first FarmPattivo row whose CodPAtt equals codice, or an empty
        /// string when none matches.
        /// </summary>
        public static string getMolecolaFromCodice(string codice)
        {
            SqlCommand cmd = new SqlCommand();
            cmd.CommandText = @"SELECT  p.descpatt
                              FROM datibase.[dbo].[FarmPattivo] as P 
                            where CodPAtt = @codice";
            // This parameter is sized 6, not 9 as for CodFarm.
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 6);
            cmd.Parameters["codice"].Value = codice;
            DataTable dt = database.getDataTableFromCmd(ref cmd);
            if (dt.Rows.Count > 0)
            {
                 return dt.Rows[0]["descpatt"].ToString() ?? "";
            }
            return "";
        }
    }

    /// <summary>
    /// Value struct filled by getFarmacoFromCodice. Copying it copies all ten string references.
    /// </summary>
    public struct farmaco_dordalix
    {
        public string codice;
        public string denominazione;
        public string descrizioneEquivalente;
        public string codiceATC;
        public string descrizioneATC;
        public string codicePrincipioAttivo;
        public string descrizionePrincipioAttivo;
        public string classe;
        public string codiceNota;
        public string gruppoEquivalenza;
    }
}
