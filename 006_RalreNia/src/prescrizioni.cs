/*
 * Reads and updates prescriptions for one patient or one prescription form by building
 * parameterised SQL Server commands and handing them to the database helper, which returns a
 * DataTable or runs the statement. getPrescrizioniPaziente is the entry point for listing: it
 * picks one of three query builders by a one-letter code, and each builder adds the search text to
 * every UNION branch through paired BuildSQLParameterString calls. The form methods work as a
 * sequence: getPrescrizioniFromRicetta lists a form's rows that have no codes yet,
 * setNREandProtocolloSAC stores the codes and marks the rows printed, and annullaRicetta moves the
 * rows into PrescCancellate and deletes them.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Security.Cryptography;

    public class prescrizioni
    {
        /// <summary>
        /// Returns one row per distinct Data, Descrizione, Diagnosi and Esenzione of the patient,
        /// with the summed Quantità in extra. For example, two rows on the same date for the same
        /// drug with quantities 1 and 2 come back as one row with extra 3.
        /// condizione_tipo_prescrizione is pasted straight after the Codice test, so it must be
        /// empty or start with " AND ".
        /// </summary>
        public static DataTable getDataTablePrescrizioniPaziente(string codice, string condizione_tipo_prescrizione, string cerca)
        {
            SqlCommand cmd = new SqlCommand();
            cmd.CommandText = "SELECT Data, Descrizione, Diagnosi, Esenzione, sum(Quantità) as extra\r\n" +
                            "                            from Prescrizioni\r\n" +
                            "                            where Codice= @codice " + condizione_tipo_prescrizione;
            // The opening parenthesis is in this call's fragments and the closing one is in the
            // next call's, so the two calls must stay together and in this order.
            database.BuildSQLParameterString(" AND (", "descrizione", "LIKE '%' + ", "@descrizione", " + '%'", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
            database.BuildSQLParameterString(" OR ", "diagnosi", "LIKE '%' + ", "@descrizione1", " + '%')", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
            // GROUP BY and ORDER BY are appended only after the search fragments, because those
            // fragments belong to the WHERE clause.
            cmd.CommandText += " group by Data, Descrizione, Diagnosi, Esenzione \r\n";
            cmd.CommandText += "                              order by Data desc, descrizione";
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            cmd.Parameters["codice"].Value = codice;
            return database.getDataTableFromCmd(ref cmd);
        }

        /// <summary>
        /// Lists the patient's lab and service prescriptions with an HTML fragment in extra. Types
        /// 0 and 1 get their lab results and types 2 to 4 get their report. The condition argument
        /// is not used in the text built here, because each branch carries its own fixed tipopresc
        /// test.
        /// </summary>
        public static DataTable getDataTablePrescPazConReferti(string codice, string condizione_tipo_prescrizione, string cerca)
        {
            SqlCommand cmd = new SqlCommand();
            // The inner SELECT builds one HTML table row per lab result linked to the
            // prescription, either directly by CodPresc or through the EsamiComp composite table.
            // FOR XML PATH('') joins the rows, STUFF drops the leading comma and the REPLACE calls
            // strip the leftover Expr1 tags. A text result of '0' or '-1' with CodeRis 3 or 4 is
            // shown as Assente/Negativo or Presente/Positivo. An empty text result falls through
            // COALESCE to a numeric row showing RisNum, ValMin and ValMax with two decimals.
            cmd.CommandText += " SELECT     Data, Descrizione, Diagnosi, Esenzione, REPLACE(REPLACE(REPLACE(STUFF\r\n" +
                              "                          ((SELECT     TOP (100) PERCENT CAST(',' AS varchar(MAX)) + COALESCE (CASE WHEN ristesto = '' THEN NULL ELSE '<tr><td>' + l.Descrizione + '</td><td colspan=3>' + (case when RisTesto = '0' and CodeRis=3 then 'Assente' when RisTesto = '0' and CodeRis=4 then 'Negativo' when RisTesto = '-1' and CodeRis=3 then 'Presente' when RisTesto = '-1' and CodeRis=4 then 'Positivo' else ristesto end)  + '</td></tr>' END, \r\n" +
                              "                                                    '<tr><td>' + l.Descrizione + '</td><td align=''right''>' + LTRIM(STR(e.RisNum, 20, 2)) + '<td align=''right''>' + LTRIM(STR(e.ValMin, 20, 2)) + '<td align=''right''>' + LTRIM(STR(e.ValMax, 20, 2)) + '</td></tr>') AS Expr1\r\n" +
                              "                              FROM         EsitiEsamiLab AS e INNER JOIN\r\n" +
                              "                                                    datibase.dbo.EsamiLab AS l ON l.Codice = e.CodiceEsame\r\n" +
                              "                              WHERE     (e.CodicePaz = p.Codice) AND (e.DataPresc = p.Data) AND (e.CodiceEsame = p.CodPresc OR e.CodiceEsame IN\r\n" +
                              "                                                        (SELECT     CodiceComposto\r\n" +
                              "                                                          FROM          datibase.dbo.EsamiComp AS c\r\n" +
                              "                                                          WHERE      (c.Codice = p.CodPresc)))\r\n" +
                              "                              ORDER BY Expr1 FOR XML path('')), 1, 1, ''), '<Expr1>', ''), '</Expr1>', ''), 'Expr1>,', '') AS extra\r\n" +
                              "                                FROM         Prescrizioni AS p\r\n" +
                              "                                WHERE     Codice = @codice AND (tipopresc='0' or tipopresc='1')";
            // This branch uses the parameter names @descrizione1 and @descrizione1o, and the
            // second branch uses @descrizione2 and @descrizione2o. Each search is therefore added
            // once per branch, under its own names.
            database.BuildSQLParameterString(" AND (", "descrizione", "LIKE '%' + ", "@descrizione1", " + '%'", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
            database.BuildSQLParameterString(" OR ", "diagnosi", "LIKE '%' + ", "@descrizione1o", " + '%')", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
            // The LEFT OUTER JOIN keeps types 2 to 4 even when no report matches p.pr; extra is
            // then an empty string. Otherwise extra holds the hospital name in bold followed by
            // the report text.
            cmd.CommandText += " UNION ALL \r\n" +
            "                            SELECT     Data, Descrizione, Diagnosi, Esenzione, case when referto is null then '' else '<b>Struttura: ' + Ospedale + '</b><br /><br />' + cast(referto as varchar(max)) end AS extra\r\n" +
            "                                FROM         Prescrizioni AS p LEFT OUTER JOIN Referti as r on r.codice=p.pr\r\n" +
            "                                WHERE     p.Codice = @codice AND (tipopresc='2' or tipopresc='3' or tipopresc='4')";
            database.BuildSQLParameterString(" AND (", "descrizione", "LIKE '%' + ", "@descrizione2", " + '%'", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
            database.BuildSQLParameterString(" OR ", "diagnosi", "LIKE '%' + ", "@descrizione2o", " + '%')", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
            // This ORDER BY follows the last branch, so it sorts the whole UNION ALL result and
            // not just the final branch.
            cmd.CommandText += " order by Data desc, descrizione";
           
            // @codice is added once and used by both branches. Its VarChar size of 16 matches the
            // other patient-code parameters in this class.
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            cmd.Parameters["codice"].Value = codice;
            return database.getDataTableFromCmd(ref cmd);
        }

        /// <summary>
        /// Builds the full list for the patient as four UNION ALL branches: drugs (F) with summed
        /// quantity, types 0 and 1 with lab-result HTML, types 2 to 4 with the report, and every
        /// other type with an empty extra. Because the branches test tipopresc with = and &lt;&gt;,
        /// rows whose tipopresc is NULL match none of them.
        /// </summary>
        public static DataTable getDataTablePrescrizioniCompleto(string codice, string condizione_tipo_prescrizione, string cerca)
        {
            SqlCommand cmd = new SqlCommand();
            // The sum is cast to varchar so that this branch's extra column has the same character
            // type as the HTML text in the later branches of the UNION.
            cmd.CommandText = "SELECT Data, Descrizione, Diagnosi, Esenzione, cast(sum(Quantità) as varchar) AS extra\r\n" +
                            "                            from Prescrizioni\r\n" +
                            "                            where Codice= @codice AND tipopresc='F'";
            database.BuildSQLParameterString(" AND (", "descrizione", "LIKE '%' + ", "@fdescrizione", " + '%'", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);

            database.BuildSQLParameterString(" OR ", "diagnosi", "LIKE '%' + ", "@fdescrizione1", " + '%')", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);

            // This GROUP BY applies only to the drug branch. The other branches return one row per
            // prescription.
            cmd.CommandText += " group by Data, Descrizione, Diagnosi, Esenzione ";
            
            cmd.CommandText += " UNION ALL \r\n" +
                             "                            SELECT     Data, Descrizione, Diagnosi, Esenzione, REPLACE(REPLACE(REPLACE(STUFF\r\n" +
                              "                          ((SELECT     TOP (100) PERCENT CAST(',' AS varchar(MAX)) + COALESCE (CASE WHEN ristesto = '' THEN NULL ELSE '<tr><td>' + l.Descrizione + '</td><td colspan=3>' + (case when RisTesto = '0' and CodeRis=3 then 'Assente' when RisTesto = '0' and CodeRis=4 then 'Negativo' when RisTesto = '-1' and CodeRis=3 then 'Presente' when RisTesto = '-1' and CodeRis=4 then 'Positivo' else ristesto end)  + '</td></tr>' END, \r\n" +
                              "                                                    '<tr><td>' + l.Descrizione + '</td><td align=''right''>' + LTRIM(STR(e.RisNum, 20, 2)) + '<td align=''right''>' + LTRIM(STR(e.ValMin, 20, 2)) + '<td align=''right''>' + LTRIM(STR(e.ValMax, 20, 2)) + '</td></tr>') AS Expr1\r\n" +
                              "                              FROM         EsitiEsamiLab AS e INNER JOIN\r\n" +
                              "                                                    datibase.dbo.EsamiLab AS l ON l.Codice = e.CodiceEsame\r\n" +
                              "                              WHERE     (e.CodicePaz = p.Codice) AND (e.DataPresc = p.Data) AND (e.CodiceEsame = p.CodPresc OR e.CodiceEsame IN\r\n" +
                              "                                                        (SELECT     CodiceComposto\r\n" +
                              "                                                          FROM          datibase.dbo.EsamiComp AS c\r\n" +
                              "                                                          WHERE      (c.Codice = p.CodPresc)))\r\n" +
                              "                              ORDER BY Expr1 FOR XML path('')), 1, 1, ''), '<Expr1>', ''), '</Expr1>', ''), 'Expr1>,', '') AS extra\r\n" +
                              "                                FROM         Prescrizioni AS p\r\n" +
                              "                                WHERE     Codice = @codice AND (tipopresc='0' or tipopresc='1')";
            database.BuildSQLParameterString(" AND (", "descrizione", "LIKE '%' + ", "@descrizione1", " + '%'", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
            database.BuildSQLParameterString(" OR ", "diagnosi", "LIKE '%' + ", "@descrizione1o", " + '%')", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            

            cmd.CommandText += " UNION ALL \r\n" +
            "                            SELECT     Data, Descrizione, Diagnosi, Esenzione, case when referto is null then '' else '<b>Struttura: ' + Ospedale + '</b><br /><br />' + cast(referto as varchar(max)) end AS extra\r\n" +
            "                                FROM         Prescrizioni AS p LEFT OUTER JOIN Referti as r on r.codice=p.pr\r\n" +
            "                                WHERE     p.Codice = @codice AND (tipopresc='2' or tipopresc='3' or tipopresc='4')";
            database.BuildSQLParameterString(" AND (", "descrizione", "LIKE '%' + ", "@descrizione2", " + '%'", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
            database.BuildSQLParameterString(" OR ", "diagnosi", "LIKE '%' + ", "@descrizione2o", " + '%')", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
                        
            // This branch catches every type not handled above, so each non-NULL tipopresc appears
            // in exactly one branch.
            cmd.CommandText += " UNION ALL \r\n" +
                             "                            SELECT     Data, Descrizione, Diagnosi, Esenzione, '' AS extra\r\n" +
                              "                                FROM         Prescrizioni AS p\r\n" +
                              "                                WHERE     Codice = @codice AND (tipopresc<>'F' and tipopresc<>'0'  and tipopresc<>'1' and tipopresc<>'2' and tipopresc<>'3' and tipopresc<>'4')";
            database.BuildSQLParameterString(" AND (", "descrizione", "LIKE '%' + ", "@descrizione3", " + '%'", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);            
            database.BuildSQLParameterString(" OR ", "diagnosi", "LIKE '%' + ", "@descrizione3o", " + '%')", cerca, ref cmd, System.Data.SqlDbType.VarChar, 255);         
            // Sorts the combined result newest first, then by description.
            cmd.CommandText += " order by Data desc, descrizione";

            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            cmd.Parameters["codice"].Value = codice;
            return database.getDataTableFromCmd(ref cmd);
        }

        /// <summary>
        /// Dispatches on a one-letter code. "F" gives drugs only, "P" gives lab and service
        /// prescriptions with results, and "A" or any other value, including null, gives the full
        /// list.
        /// </summary>
        public static DataTable getPrescrizioniPaziente(string codice , string condizione_tipo_prescrizione, string cerca)
        {
            switch (condizione_tipo_prescrizione)
            { 
                case "A": //Tutte le prescrizioni
                    return getDataTablePrescrizioniCompleto(codice, "",cerca);
            
                case "F": //Prescrizioni farmaci
                    return getPrescrizioniFarmaciPaziente(codice, cerca);
                case "P": //Prescrizioni prestazioni
                    return getPrescrizioniPrestazioniPaziente(codice,cerca);
            }
                return getDataTablePrescrizioniCompleto(codice,"",cerca);
        }

        public static DataTable getPrescrizioniFarmaciPaziente(string codice, string cerca)
        {
            // The condition string starts with " AND " because getDataTablePrescrizioniPaziente
            // appends it directly after the Codice test.
            return getDataTablePrescrizioniPaziente(codice, " AND tipopresc='F'",cerca);
        }

        public static DataTable getPrescrizioniPrestazioniPaziente(string codice, string cerca)
        {
            return getDataTablePrescPazConReferti(codice, " AND (tipopresc='0' or tipopresc='1' or tipopresc='2' or tipopresc='3' or tipopresc='4')",cerca);
        }

        /// <summary>
        /// Returns, for every patient, the prescriptions dated between data_dal and data_al
        /// inclusive, with the patient name and the prescribing doctor's name. Quantities are
        /// summed per day, patient, doctor, type, description, diagnosis and exemption.
        /// </summary>
        public static DataTable getDataTablePrescrizioniAllaData(DateTime data_dal,DateTime data_al)
        {
            SqlCommand cmd = new SqlCommand();
            // A DateTime left at its default value has year 1. Such a date also falls outside the
            // SmallDateTime range, so an unset bound returns null instead of running the query.
            if( (data_dal.Year==1) || (data_al.Year==1))
            {
                return null;
            }
            // Style 103 formats the date as dd/mm/yyyy. The raw p.data is also grouped so that it
            // can drive the descending sort.
            cmd.CommandText = "SELECT convert(varchar, p.data, 103), a.cognome + ' ' + a.nome as Paziente,  Descrizione, sum(Quantità) as [Q.tà], Diagnosi, Esenzione,Nominativo as Medico\r\n" +
                             "                            from Prescrizioni as p, [anagrafica pazienti] as a, applicationdata.dbo.anag_medici as m\r\n" +
                             "                            where m.codicem=p.medpresc and p.Codice= a.codice and p.data>=@data_dal and p.data<=@data_al";

            // In the ORDER BY, 2 and 3 are column positions: the patient name and the description.
            cmd.CommandText += " group by convert(varchar, p.data, 103), p.data, a.cognome + ' ' + a.nome, Nominativo,  p.tipopresc, Descrizione, Diagnosi, Esenzione \r\n" +
                             "                              order by p.data desc, 2, p.tipopresc, 3";
            cmd.Parameters.Add("data_dal", SqlDbType.SmallDateTime);
            cmd.Parameters.Add("data_al", SqlDbType.SmallDateTime);
            cmd.Parameters["data_dal"].Value = data_dal;
            cmd.Parameters["data_al"].Value = data_al;
            return database.getDataTableFromCmd(ref cmd);
        }

        /// <summary>
        /// Returns the rows of one prescription form for a patient that are still unsent: both
        /// barcode parts and the protocol must be empty or NULL and FLAGSTAMPA must be 0. SELECT *
        /// returns the columns of both Prescrizioni and Ricette. codice_ricetta must be an integer
        /// string, or int.Parse throws.
        /// </summary>
        public static DataTable getPrescrizioniFromRicetta(string codice_fiscale, string codice_ricetta)
        {
            SqlCommand cmd = new SqlCommand();
            cmd.CommandText = "SELECT *\r\n" +
                              "                              FROM PRESCRIZIONI as p, RICETTE as R\r\n" +
                              "                             WHERE r.codice=p.codice and r.prog=p.ricetta and (p.CodBarreUno = '' OR p.CodBarreUno IS NULL) AND \r\n" +
                              "                                   (p.CodBarreDue = '' OR p.CodBarreDue IS NULL) AND \r\n" +
                              "                                   (p.PROTOCOLLOSAC = '' OR p.PROTOCOLLOSAC IS NULL) AND p.RICETTA=@ricetta AND p.FLAGSTAMPA=0 AND p.CODICE = @codice";
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            cmd.Parameters["codice"].Value = codice_fiscale;
            cmd.Parameters.Add("ricetta", SqlDbType.Int);
            cmd.Parameters["ricetta"].Value = int.Parse(codice_ricetta);
            


            return database.getDataTableFromCmd(ref cmd);


        }
        /// <summary>
        /// Writes the NRE and the optional protocol onto every prescription row of the form and
        /// sets flagstampa to 1, then sets flagstampa on the Ricette row. After this,
        /// getPrescrizioniFromRicetta no longer returns these rows.
        /// </summary>
        public static void setNREandProtocolloSAC(string cf,string codice_ricetta, string nre,string protocollo_sac)
        {
            SqlCommand cmd = new SqlCommand();
            cmd.CommandText = "UPDATE Prescrizioni SET codbarreuno=@CodiceUno, codbarredue=@CodiceDue, protocolloSAC=@protocolloSAC, dataAccoglienza=@dataAccoglienza, flagstampa=1\r\n" +
                            "                            where Codice= @cf AND ricetta=@ricetta";
            cmd.Parameters.Add("cf", SqlDbType.VarChar, 16);
            cmd.Parameters["cf"].Value = cf;
            cmd.Parameters.Add("ricetta", SqlDbType.Int);
            cmd.Parameters["ricetta"].Value = int.Parse(codice_ricetta);
            cmd.Parameters.Add("CodiceUno", SqlDbType.VarChar, 5);
            // The NRE is split into its first five characters and the remainder, so it must have
            // at least five characters or Substring throws. For example, a 15-character NRE
            // becomes 5 characters in codbarreuno and 10 in codbarredue.
            cmd.Parameters["CodiceUno"].Value = nre.Substring(0, 5);
            cmd.Parameters.Add("CodiceDue", SqlDbType.VarChar, 10);
            cmd.Parameters["CodiceDue"].Value =nre.Substring(5);
            cmd.Parameters.Add("protocolloSAC", SqlDbType.VarChar, 23);
            cmd.Parameters.Add("dataAccoglienza", SqlDbType.DateTime);
            // An empty or null protocol stores NULL in both the protocol and the acceptance date.
            // A non-empty protocol is stored together with today's date with no time part.
            if(!string.IsNullOrEmpty(protocollo_sac))
            {
                cmd.Parameters["protocolloSAC"].Value = protocollo_sac;
                cmd.Parameters["dataAccoglienza"].Value = DateTime.Now.Date;
            }
            else
            {
                cmd.Parameters["protocolloSAC"].Value = DBNull.Value;
                cmd.Parameters["dataAccoglienza"].Value = DBNull.Value;
            }

            database.Execute(ref cmd);

            cmd = new SqlCommand();
            cmd.CommandText = "UPDATE Ricette SET flagstampa=1\r\n" +
                            "                            where Codice= @cf AND prog=@ricetta";
            cmd.Parameters.Add("cf", SqlDbType.VarChar, 16);
            cmd.Parameters["cf"].Value = cf;
            cmd.Parameters.Add("ricetta", SqlDbType.Int);
            cmd.Parameters["ricetta"].Value = int.Parse(codice_ricetta);
            
            database.Execute(ref cmd);

        }
        
        /// <summary>
        /// Cancels every prescription whose barcode parts match the NRE, which is split the same
        /// way as in setNREandProtocolloSAC. The three steps must run in this order: the rows are
        /// copied into PrescCancellate first, the Ricette rows are then found by joining to those
        /// prescriptions, and only after that are the prescriptions deleted. The INSERT uses SELECT
        /// *, so PrescCancellate must have the same column layout as Prescrizioni.
        /// </summary>
        public static void annullaRicetta(string nre)
        {
            SqlCommand cmd = new SqlCommand();
            cmd.CommandText = "INSERT INTO PrescCancellate SELECT * FROM Prescrizioni where codbarreuno=@CodiceUno and codbarredue=@CodiceDue";
            
            cmd.Parameters.Add("CodiceUno", SqlDbType.VarChar, 5);
            cmd.Parameters["CodiceUno"].Value = nre.Substring(0, 5);
            cmd.Parameters.Add("CodiceDue", SqlDbType.VarChar, 10);
            cmd.Parameters["CodiceDue"].Value = nre.Substring(5);

            database.Execute(ref cmd);

            cmd = new SqlCommand();
            // This step must run before the prescriptions are deleted, because it finds the forms
            // through the prescriptions' ricetta and codice.
            cmd.CommandText = "DELETE FROM r FROM Ricette as r, prescrizioni as p where codbarreuno=@CodiceUno and codbarredue=@CodiceDue and r.prog=p.ricetta and r.codice=p.codice";

            cmd.Parameters.Add("CodiceUno", SqlDbType.VarChar, 5);
            cmd.Parameters["CodiceUno"].Value = nre.Substring(0, 5);
            cmd.Parameters.Add("CodiceDue", SqlDbType.VarChar, 10);
            cmd.Parameters["CodiceDue"].Value = nre.Substring(5);
            
            database.Execute(ref cmd);


            cmd = new SqlCommand();
            cmd.CommandText = "DELETE FROM  prescrizioni where codbarreuno=@CodiceUno and codbarredue=@CodiceDue ";

            cmd.Parameters.Add("CodiceUno", SqlDbType.VarChar, 5);
            cmd.Parameters["CodiceUno"].Value = nre.Substring(0, 5);
            cmd.Parameters.Add("CodiceDue", SqlDbType.VarChar, 10);
            cmd.Parameters["CodiceDue"].Value = nre.Substring(5);

            database.Execute(ref cmd);

            
            
        }
        
    }
