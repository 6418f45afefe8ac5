/*
 * Reads and writes patient records in a SQL Server database: listing patients, loading one
 * patient's record, registry, allergies and notes, inserting and updating patient rows, changing
 * their status, and replacing the home-address row. Every query is a parameterised SqlCommand run
 * through the static database helper, either to get a DataTable or to execute a statement.
 * getPaziente feeds GetDatiPaziente. The age helpers and getComuneFromIstat supply derived values
 * (display age, stored age, birthplace name) to the readers and writers. Dates kept as text in
 * columns such as Datainizio and DataFine use the eight-character ddMMyyyy form, which the list
 * query splits back into dd/MM/yyyy.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using System.Data;
using System.Data.SqlClient;

using System.Text.RegularExpressions;

using System.Windows;

public class pazienti
{
    public pazienti()
    {
    }

    /// <summary>
    /// Lists living patients of type ASS plus every CAN and TMP patient, whatever their death flag.
    /// The left outer join keeps patients with no DomicilioPazienti row, whose domicile columns
    /// come back null.
    /// </summary>
    public static DataTable getElencoPazienti()
    {
        SqlCommand cmd = new SqlCommand();
        // datainizio and datafine are ddMMyyyy text, so substrings at 1, 3 and 5 rebuild
        // dd/MM/yyyy. Style 103 formats the real datetime datanascita the same way. datafineF is
        // null when datafine is the empty string.
        cmd.CommandText = @"SELECT *, substring(datainizio, 1, 2) + '/' + substring(datainizio, 3, 2) + '/' + substring(datainizio, 5, 4) as datainizioF, convert(varchar, datanascita, 103) as datanascitaF, case when datafine <> '' then substring(datafine, 1, 2) + '/' + substring(datafine, 3, 2) + '/' + substring(datafine, 5, 4) end as datafineF
                            from [anagrafica pazienti] as p left outer join DomicilioPazienti as d on d.domiciliocodice=p.codice
                            where ((p.DECEDUTO = 0 AND p.Tipologia='ASS') OR (p.Tipologia ='CAN') OR (p.Tipologia='TMP'))";

        // Sorts by the second and third output columns, which come from p.*.
        cmd.CommandText += "order by 2,3";

        return database.getDataTableFromCmd(ref cmd);
    }


    /// <summary>
    /// eta in anni
    /// </summary>    
    public static string Eta(DateTime dataNascita)
    {
        return EtaAsInt(dataNascita).ToString();
    }

    /// <summary>
    /// Counts whole years, subtracting one when this year's birthday is still ahead. For example,
    /// with a birthday on the 15th of next month, the plain year difference is reduced by one.
    /// </summary>
    public static int EtaAsInt(DateTime dataNascita)
    {
        int tEtaAnni = (DateTime.Today.Year - dataNascita.Year);

        // A 29 February birthday would make the DateTime constructor throw in a non-leap year, so
        // it is moved to 28 February. Such patients therefore turn a year older on the 28th.
        if ((dataNascita.Day == 29) & (dataNascita.Month == 2))
        {
            dataNascita = new DateTime(dataNascita.Year, dataNascita.Month, 28);
        }

        if (new DateTime(DateTime.Today.Year, dataNascita.Month, dataNascita.Day) > DateTime.Today)
        {
            tEtaAnni -= 1;
        }

        return tEtaAnni;
    }

    /// <summary>
    /// Checks only the shape of a 16-character fiscal code: six letters, two digits, a month letter
    /// from the allowed set, two digits, a letter plus three digits, and a final letter. The check
    /// letter is not verified.
    /// </summary>
    public static bool isCFFormalmenteValido(string cf)
    {
        Regex regex = new Regex(@"^[a-zA-Z]{6}[0-9]{2}[abcdehlmprstABCDEHLMPRST]{1}[0-9]{2}([a-zA-Z]{1}[0-9]{3})[a-zA-Z]{1}$", RegexOptions.IgnoreCase);

        return regex.Match(cf).Success;
    }

    /// <summary>
    /// Builds an age string of the form "Xa Ym Zg" from separate year, month and day differences,
    /// borrowing from the next larger unit when one goes negative.
    /// </summary>
    private static string getEtàPediatrica(DateTime data_nascita)
    {
        int tEtaAnni;
        int tEtaMesi;
        int tEtaGiorni;

        // February is always 28 days here, so in a leap year a day borrowed from February counts
        // one day short.
        int[] giorni_mese = new int[12] { 31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31 };  //Giorni del mese

        /* anni */
        tEtaAnni = DateTime.Today.Year - data_nascita.Year;

        /* mesi */
        tEtaMesi = DateTime.Today.Month - data_nascita.Month;

        /* giorni */
        tEtaGiorni = DateTime.Today.Day - data_nascita.Day;

        // A negative month difference borrows a year. For example, birth month 10 and current
        // month 3 give -7, which becomes 5 months and one year fewer.
        if (tEtaMesi < 0)
        {
            tEtaMesi = tEtaMesi + 12;
            tEtaAnni -= 1;
        }

        if (tEtaGiorni < 0)
        {
            int mese = DateTime.Today.Month - 1;
            if (mese == 0)
            {
                mese = 12;
            }

            // Days borrowed from the previous calendar month. Born on the 20th, today the 5th,
            // previous month of 31 days: 31 - 20 + 5 = 16 days.
            tEtaGiorni = giorni_mese[mese - 1] - data_nascita.Day + DateTime.Today.Day;
            // With no whole month left to give up, the borrow comes from the years instead,
            // leaving 11 months.
            if (tEtaMesi > 0)
            {
                tEtaMesi -= 1;
            }
            else
            {
                tEtaAnni -= 1;
                tEtaMesi = 11;
            }
        }

        return tEtaAnni.ToString() + "a " + tEtaMesi.ToString() + "m " + tEtaGiorni.ToString() + "g";
    }

    /// <summary>
    /// Looks up a municipality name by its ISTAT code. It returns the first match, or an empty
    /// string when the code is unknown.
    /// </summary>
    private static string getComuneFromIstat(string codice)
    {
        SqlCommand cmd = new SqlCommand();
        cmd.CommandText = @"SELECT comune 
                            from datibase.dbo.[codice fiscale] 
                            where codiceIstat=@codice";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = codice;

        DataTable tab = database.getDataTableFromCmd(ref cmd);

        if (tab.Rows.Count > 0)
        {
            return tab.Rows[0][0].ToString();
        }

        return "";
    }

    /// <summary>
    /// Always returns an object. When no row is found, every field keeps its default, including cf.
    /// </summary>
    public static dati_paziente GetDatiPaziente(string codice)
    {
        DataRow row = getPaziente(codice);

        dati_paziente pz;

        pz = new dati_paziente();

        if (row != null)
        {
            pz.cf = codice;
            pz.cognome = row["cognome"].ToString();
            pz.nome = row["nome"].ToString();
            pz.sesso = row["sesso"].ToString();

            pz.regione = row["regione"].ToString();
            
            pz.tipo_assistito = row["tipoassistito"].ToString(); 

            // Prefers the patient's own CAP and falls back to cap1, the CAP of the residence
            // municipality from the joined table.
            if (String.IsNullOrEmpty(row["cap"].ToString()))
            {
                pz.cap = row["cap1"].ToString();
            }
            else
            {
                pz.cap = row["cap"].ToString();
            }            
            pz.asl = row["asla"].ToString();
            pz.tel = row["tel"].ToString();
            pz.citta = row["comune"].ToString();
            pz.citta_istat = row["residenza"].ToString();
            pz.indirizzo = row["indirizzo"].ToString();
            pz.tessera = row["tessera"].ToString();

            // Convert.ToDateTime throws if dataNascita is DBNull, so a patient without a birth
            // date cannot be loaded here.
            pz.data_nascita = Convert.ToDateTime(row["dataNascita"]);

            pz.oscura_dati = false;

            pz.citta_nascita = row["luogonascita"].ToString();
            pz.citta_nascita_istat = row["istatnascita"].ToString();


            // Foreign-patient details are filled only for assistance types other than SSN and STP.
            // For those two types, dati_Paziente_Estero is left unset.
            if (row["tipoassistito"].ToString() != "SSN" && row["tipoassistito"].ToString() != "STP")
            {
                dati_paziente_estero DatiEstero;

                DatiEstero = new dati_paziente_estero();

                DatiEstero.codice_istituzione_competente = row["CodiceIstituzioneCompetente"].ToString();
                DatiEstero.stato_estero = row["StatoEstero"].ToString();
                DatiEstero.numero_identificazione_personale = row["NumeroIdentificazionePersonale"].ToString();
                DatiEstero.numero_identificazione_tessera = row["NumeroIdentificazioneTessera"].ToString();
                // The card expiry is optional. When it is null, data_scadenza_tessera keeps its
                // default value.
                if (row["datascadenzatessera"] != null && row["datascadenzatessera"] != DBNull.Value)
                {
                    DatiEstero.data_scadenza_tessera = Convert.ToDateTime(row["datascadenzatessera"]);
                }                
                DatiEstero.numero_tessera_sasn = row["TesseraSasn"].ToString();
                DatiEstero.societa_navigazione = row["SocietaNavigazione"].ToString();

                pz.dati_Paziente_Estero = DatiEstero;
            }            
        }

        return pz;

    }

    /// <summary>
    /// Returns the first matching row with the display age written into it, or null when nothing
    /// matches.
    /// </summary>
    public static DataRow getPaziente(string codice)
    {
        SqlCommand cmd = new SqlCommand();

        // An empty code is replaced with "-1" so the query still runs with a non-empty parameter.
        if (codice == "")
        {
            codice = "-1";
        }

        // The inner join on residenza means a patient whose residence code is missing from the
        // municipality table is not returned at all. Birthplace is matched by municipality name,
        // and may be null.
        cmd.CommandText = @"SELECT p.*, c.comune, c.codicec as CodiceCatastale, c.comune as [eta], c.cap as cap1, n.comune, n.codiceISTAT as istatNascita
                            from [anagrafica pazienti] as p
								inner join datibase.dbo.[codice fiscale] as c on c.codiceIstat = p.residenza
								left outer join datibase.dbo.[codice fiscale] as n on n.comune = p.luogonascita
                            where codice=@codice";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = codice;

        DataTable tab = database.getDataTableFromCmd(ref cmd);
        if (tab.Rows.Count > 0)
        {
            // Età holds the age in whole years as stored when the row was inserted, so the current
            // age is computed from the birth date. Età is used only when the birth date is
            // missing, and Int32.Parse then throws if it is empty or not a number. Below 17, the
            // display age is rebuilt from the birth date.
            object nascita = tab.Rows[0]["datanascita"];
            int etaAttuale = nascita == DBNull.Value ? Int32.Parse(tab.Rows[0]["Età"].ToString()) : EtaAsInt(Convert.ToDateTime(nascita));
            if (etaAttuale < 17)
            {
                // Stores the display age in the column aliased [eta] in the query, read by name as
                // "Eta". Under 17 it holds the "Xa Ym Zg" string, otherwise the whole years.
                tab.Rows[0]["Eta"] = getEtàPediatrica(Convert.ToDateTime(tab.Rows[0]["datanascita"]));
            }
            else
            {
                tab.Rows[0]["Eta"] = etaAttuale.ToString();
            }

            return tab.Rows[0];
        }

        return null;
    }

    //isNonAmbulabile
    public static bool isNonAmbulabile(string codice)
    {
        SqlCommand cmd = new SqlCommand();

        if (codice == "")
        {
            return false;
        }

        cmd.CommandText = @"SELECT count(*)
                            from nonambulabili
                            where DATAFINE > getdate() and codice=@codice";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = codice;

        DataTable tab = database.getDataTableFromCmd(ref cmd);

        if (tab.Rows.Count > 0 && Convert.ToInt32(tab.Rows[0][0]) != 0)
        {
            return true;
        }

        return false;
    }

    //tipoNonAmbulabile
    public static string tipoNonAmbulabile(string codice)
    {
        SqlCommand cmd = new SqlCommand();

        if (codice == "")
        {
            return "";
        }

        cmd.CommandText = @"SELECT tipo
                            from nonambulabili
                            where DATAFINE > getdate() and codice=@codice";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = codice;

        DataTable tab = database.getDataTableFromCmd(ref cmd);

        if (tab.Rows.Count > 0)
        {
            return tab.Rows[0][0].ToString();
        }

        return "";
    }

    /// <summary>
    /// Returns the registry as a one-row table of display-named columns. The comma join with the
    /// municipality table acts as an inner join on residenza.
    /// </summary>
    public static DataTable getAnagraficaPaziente(string codice)
    {
        SqlCommand cmd = new SqlCommand();

        if (codice == "")
        {
            codice = "-1";
        }

        cmd.CommandText = @"SELECT        p.Cognome, p.Nome, p.CF AS [Codice Fiscale], p.Età, p.Indirizzo, p.CAP AS Cap, c.Comune AS Città, p.Sesso, CONVERT(varchar, p.Datanascita, 103) AS [Data di Nascita], 
                                              p.LuogoNascita AS Luogo, p.Tel AS Telefono, p.DistrettoP AS Distretto, p.Tessera, case when p.Gravida = 1 then 'SI' else 'NO' end as Gravida, CONVERT(varchar, p.GravidaDal, 103) AS GravidaDal, p.GradoParentela AS [Grado parentela], 
                                              p.StatoCivile AS [Stato civile], p.Professione, p.Istruzione, p.tipoassistito
                                from [anagrafica pazienti] as p, datibase.dbo.[codice fiscale] as c
                                where c.codiceIstat = p.residenza and codice=@codice";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = codice;

        DataTable tab = database.getDataTableFromCmd(ref cmd);

        if (tab.Rows.Count > 0)
        {
            // Column 8 is [Data di Nascita] in dd/mm/yyyy form, so Substring(6) is the year. The
            // age is a plain year difference, ignoring whether the birthday has passed.
            int anni = DateTime.Now.Year - Int32.Parse(tab.Rows[0][8].ToString().Substring(6));

            // Pregnancy columns are removed from the whole table for men and for ages below 10 or
            // above 60. For example, age 65 drops both Gravida and GravidaDal.
            if (tab.Rows[0]["Sesso"].ToString() == "M" || anni < 10 || anni > 60)
            {
                tab.Columns.Remove("Gravida");
                tab.Columns.Remove("GravidaDal");
            }
            else
            {
                // GravidaDal is dropped on its own when its formatted date contains 1900.
                if (tab.Rows[0]["GravidaDal"].ToString().Contains("1900"))
                {
                    tab.Columns.Remove("GravidaDal");
                }
            }
        }
        return tab;
    }

    public static DataTable getAllergiePaziente(string codice)
    {
        SqlCommand cmd = new SqlCommand();

        if (codice == "")
        {
            codice = "-1";
        }

        cmd.CommandText = @"SELECT     datibase.dbo.FarmPAttivo.DescPAtt, AllergieFarm.Avvertenze, AllergieFarm.Immunologiche, AllergieFarm.Varie
                            FROM         AllergieFarm INNER JOIN
                                         datibase.dbo.FarmPAttivo ON AllergieFarm.CodiceFarmaco = datibase.dbo.FarmPAttivo.CodPAtt
                            where codice=@codice";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = codice;

        return database.getDataTableFromCmd(ref cmd);
    }

    /// <summary>
    /// Puts the patient back in care as ASS, clearing the death, transfer and end flags and
    /// DataFine. Returns true when at least one row changed.
    /// </summary>
    public static Boolean setPazienteAsInCarico(String cf)
    {
        SqlCommand cmd = new SqlCommand();

        cmd.CommandText = @"UPDATE[Anagrafica Pazienti] SET Tipologia = 'ASS', Deceduto = 0, Trasferito = 0, Cessato = 0, DataFine = '', Time_Update = GETDATE() 
                            where codice=@codice";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = cf;

        return database.Execute(ref cmd) != 0;        
    }

    /// <summary>
    /// Marks the patient as ended with DataFine in ddMMyyyy form, which fits the eight-character
    /// parameter. Type is left unchanged.
    /// </summary>
    public static Boolean setPazienteAsCessato(String cf, DateTime data_fine)
    {
        SqlCommand cmd = new SqlCommand();

        cmd.CommandText = @"UPDATE [Anagrafica Pazienti] SET Deceduto = 0, Trasferito = 0, Cessato = 1, DataFine = @datafine, Time_Update = GETDATE() 
                            where codice=@codice";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("datafine", SqlDbType.VarChar, 8);

        cmd.Parameters["codice"].Value = cf;
        cmd.Parameters["datafine"].Value = data_fine.ToString("ddMMyyyy");

        return database.Execute(ref cmd) != 0;        
    }    

    /// <summary>
    /// Next CodiceOLD as current maximum plus one, or 1 on an empty table. The value is read in its
    /// own query before the insert that uses it.
    /// </summary>
    private static int getNewCodiceOld()
    {
        SqlCommand cmd = new SqlCommand();
        cmd.CommandText = @"SELECT coalesce(MAX(Codiceold)+1,1) from [Anagrafica Pazienti]";

        DataTable tab = database.getDataTableFromCmd(ref cmd);

        if (tab.Rows.Count > 0)
        {
            return Convert.ToInt32(tab.Rows[0][0]);
        }
        else
        {
            return 0;
        }
    }

    /// <summary>
    /// Inserts a new patient row. Codice and CF both come from cf, ASL and ASLa from asl_paziente,
    /// and USER_UPDATE from codice_medico. tipoassistito is fixed to SSN, and most other columns
    /// get fixed defaults. Returns true when a row was inserted.
    /// </summary>
    public static Boolean inserisci(string cf, string regione, string asl_paziente, string distretto, String cognome, string nome, string indirizzo, string sesso, string istat_residenza, string codice_medico, DateTime data_inizio, DateTime data_nascita, string istat_nascita, string distrettoP, string data_revoca)
    {
        SqlCommand cmd = new SqlCommand();

        cmd.CommandText = @"INSERT INTO [Anagrafica Pazienti] ([Codice] ,[Tipologia] ,[Regione] ,[ASL] ,[Distretto] ,[FF] ,[CF] ,[Cognome] ,[Nome],
                                                                [Età] ,[Indirizzo] ,[Sesso] ,[Residenza] ,[ASLa] ,[CodiceMedico] ,[Datainizio] ,[Datafine] ,[Numeromesi] ,[Importoaddebito] ,[Spazio] ,[Datanascita] ,[Importo] ,[Note] ,[Cessato] ,[Deceduto] ,[Trasferito],
                                                                [LuogoNascita] ,[DistrettoP] ,[Tessera] ,[GradoParentela] ,[StatoCivile] ,[Professione] ,[Istruzione] ,[CapoFamAss] ,[DInDeam] ,[DFinDeam] ,[Tel] ,[Gravida] ,[GravidaDal] ,[TIME_UPDATE] ,[USER_UPDATE] ,[PrivacySegretaria] ,[PrivacyAssociato] ,[Liberatoria] ,[EspiantoOrgani] ,[AccanimentoTerapeutico] ,[PrimaGravidanza] ,[CausaDecesso] ,[CAP] ,[CodiceOLD], tipoassistito)
                                                          VALUES(@codice, @tipologia,@regione, @asl_paziente, @distretto, '-1', @codice, @cognome, @nome,
                                                                @eta, @indirizzo, @sesso, @istat_residenza, @asl_paziente, @codmedico, @data_inizio, @data_fine, '12', '10', '     ', @data_nascita, 1, '', @cessato,0,0, 
                                                                @luogo_nascita, @distrettoP,'',         '',                 '',             '',         '',             0,          Null,       Null,       '',     0,          Null,       GETDATE(),       @codmedico,    0,                  0,                  0,              0,                  0,                              0,          '',            '',@codice_old, 'SSN')";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("tipologia", SqlDbType.VarChar, 3);

        cmd.Parameters.Add("regione", SqlDbType.VarChar, 3);
        cmd.Parameters.Add("asl_paziente", SqlDbType.VarChar, 3);
        cmd.Parameters.Add("distretto", SqlDbType.VarChar, 3);

        cmd.Parameters.Add("cognome", SqlDbType.VarChar, 70);
        cmd.Parameters.Add("nome", SqlDbType.VarChar, 70);

        cmd.Parameters.Add("eta", SqlDbType.VarChar, 3);
        cmd.Parameters.Add("cessato", SqlDbType.SmallInt);

        cmd.Parameters.Add("indirizzo", SqlDbType.VarChar, 70);
        cmd.Parameters.Add("sesso", SqlDbType.VarChar, 1);
        cmd.Parameters.Add("istat_residenza", SqlDbType.VarChar, 6);

        cmd.Parameters.Add("codmedico", SqlDbType.VarChar, 6);
        
        cmd.Parameters.Add("data_inizio", SqlDbType.VarChar, 8);
        cmd.Parameters.Add("data_fine", SqlDbType.VarChar, 8);
        cmd.Parameters.Add("data_nascita", SqlDbType.DateTime, 16);

        cmd.Parameters.Add("luogo_nascita", SqlDbType.VarChar, 30);
        cmd.Parameters.Add("distrettoP", SqlDbType.VarChar, 3);

        cmd.Parameters.Add("codice_old", SqlDbType.Int, 4);

        cmd.Parameters["codice"].Value = cf;

        cmd.Parameters["regione"].Value = regione;
        cmd.Parameters["asl_paziente"].Value = asl_paziente;
        cmd.Parameters["distretto"].Value = distretto;

        cmd.Parameters["cognome"].Value = cognome;
        cmd.Parameters["nome"].Value = nome;

        // Età stores whole years at insert time as text, limited to three characters by the
        // parameter.
        cmd.Parameters["eta"].Value = Eta(data_nascita);

        cmd.Parameters["indirizzo"].Value = indirizzo;
        cmd.Parameters["sesso"].Value = sesso;
        cmd.Parameters["istat_residenza"].Value = istat_residenza;

        cmd.Parameters["codmedico"].Value = codice_medico;

        cmd.Parameters["data_inizio"].Value = data_inizio.ToString("ddMMyyyy");        
        cmd.Parameters["data_nascita"].Value = data_nascita;

        // The birthplace is stored as a municipality name resolved from the ISTAT code, and is
        // empty when the code is unknown.
        cmd.Parameters["luogo_nascita"].Value = getComuneFromIstat(istat_nascita);
        cmd.Parameters["distrettoP"].Value = distrettoP;

        cmd.Parameters["codice_old"].Value = getNewCodiceOld();



        // A revocation date makes the patient temporary: TMP, ended, with the slashes stripped so
        // "dd/MM/yyyy" becomes the eight-character "ddMMyyyy".
        if (!String.IsNullOrEmpty(data_revoca))
        {
            cmd.Parameters["tipologia"].Value = "TMP";
            cmd.Parameters["cessato"].Value = 1;
            cmd.Parameters["data_fine"].Value = data_revoca.Replace("/","");
        }
        else
        {
            cmd.Parameters["tipologia"].Value = "ASS";
            cmd.Parameters["cessato"].Value = 0;
            cmd.Parameters["data_fine"].Value = "";
        }

        return database.Execute(ref cmd) != 0;        
    }

    /// <summary>
    /// Updates personal data and, like setPazienteAsInCarico, also resets the patient to an active
    /// ASS with no end date. Returns true when a row changed.
    /// </summary>
    public static Boolean modificaDati(string cf, string regione, string asl_paziente, string distretto, String cognome, string nome, string indirizzo, string sesso, string istat_residenza, string codice_medico, DateTime data_inizio,  DateTime data_nascita, string istat_nascita, string distrettoP)
    {
        SqlCommand cmd = new SqlCommand();

        cmd.CommandText = @"UPDATE [Anagrafica Pazienti] SET Tipologia='ASS', Deceduto = 0, Trasferito = 0, Cessato = 0, DataFine = '', 
                                               Regione=@regione, ASL=@asl_paziente, ASLa=@asl_paziente, distretto=@distretto,distrettoP=@distrettoP,
                                                Cognome=@cognome, Nome=@nome,Indirizzo=@indirizzo, Sesso=@sesso, Residenza=@istat_residenza, 
                                               Datainizio=@data_inizio, Datanascita=@data_nascita, LuogoNascita=@luogo_nascita,
                                                TIME_UPDATE=GETDATE(), USER_UPDATE=@codmedico
                                                        where codice=@codice";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);

        cmd.Parameters.Add("regione", SqlDbType.VarChar, 3);
        cmd.Parameters.Add("asl_paziente", SqlDbType.VarChar, 3);
        cmd.Parameters.Add("distretto", SqlDbType.VarChar, 3);

        cmd.Parameters.Add("cognome", SqlDbType.VarChar, 70);
        cmd.Parameters.Add("nome", SqlDbType.VarChar, 70);

        cmd.Parameters.Add("indirizzo", SqlDbType.VarChar, 70);
        cmd.Parameters.Add("sesso", SqlDbType.VarChar, 1);
        cmd.Parameters.Add("istat_residenza", SqlDbType.VarChar, 6);
                
        cmd.Parameters.Add("data_inizio", SqlDbType.VarChar, 8);
        cmd.Parameters.Add("data_nascita", SqlDbType.DateTime, 16);

        cmd.Parameters.Add("luogo_nascita", SqlDbType.VarChar, 30);
        cmd.Parameters.Add("distrettoP", SqlDbType.VarChar, 3);     

        cmd.Parameters.Add("codmedico", SqlDbType.VarChar, 6);

        cmd.Parameters["codice"].Value = cf;

        cmd.Parameters["regione"].Value = regione;
        cmd.Parameters["asl_paziente"].Value = asl_paziente;
        cmd.Parameters["distretto"].Value = distretto;

        cmd.Parameters["cognome"].Value = cognome;
        cmd.Parameters["nome"].Value = nome;

        cmd.Parameters["indirizzo"].Value = indirizzo;
        cmd.Parameters["sesso"].Value = sesso;
        cmd.Parameters["istat_residenza"].Value = istat_residenza;

        cmd.Parameters["data_inizio"].Value = data_inizio.ToString("ddMMyyyy");        
        cmd.Parameters["data_nascita"].Value = data_nascita;

        // As in inserisci, the birthplace name comes from the ISTAT code, and an unknown code
        // stores an empty name.
        cmd.Parameters["luogo_nascita"].Value = getComuneFromIstat(istat_nascita);
        cmd.Parameters["distrettoP"].Value = distrettoP;

        cmd.Parameters["codmedico"].Value = codice_medico;

        return database.Execute(ref cmd) != 0;        
    }    

    /// <summary>
    /// True when the patient has at least one DomicilioPazienti row.
    /// </summary>
    public static Boolean hasDomicilio(string codice)
    {
        SqlCommand cmd = new SqlCommand();

        cmd.CommandText = @"SELECT      domiciliocodice
                            FROM        DomicilioPazienti
                            WHERE       domiciliocodice=@codice ";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = codice;

        DataTable tab = database.getDataTableFromCmd(ref cmd);

        return tab.Rows.Count != 0;
    }

    /// <summary>
    /// Replaces the domicile: any existing rows for the patient are deleted first. A new row is
    /// inserted only when istat_comune is not empty, so an empty code just clears the domicile.
    /// </summary>
    public static void impostaDomicilio(string cf, string indirizzo, string istat_comune, string codice_medico)
    {

        SqlCommand cmd = new SqlCommand();

        cmd.CommandText = @"delete      FROM        DomicilioPazienti
                            WHERE       domiciliocodice=@codice ";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = cf;

        // The delete must run before the insert so that, after this method, the patient has at
        // most the one row it adds.
        database.ExecuteNoClose(ref cmd);




        if (!String.IsNullOrEmpty(istat_comune))
        {
            // Reuses the same command. The codice parameter from the delete is still in its
            // collection, so only the new parameters are added.
            cmd.CommandText = @"INSERT INTO [dbo].[DomicilioPazienti]
                                                   ([DomicilioCodice]
                                                   ,[DomicilioIndirizzo]
                                                   ,[DomicilioComune]
                                                   ,[TIME_UPDATE]
                                                   ,[USER_UPDATE])
                                             VALUES
                                                   (@codice, @indirizzo, @istat, GETDATE(), @codmedico)";

            cmd.Parameters.Add("indirizzo", SqlDbType.VarChar, 70);
            cmd.Parameters.Add("istat", SqlDbType.VarChar, 6);

            cmd.Parameters.Add("codmedico", SqlDbType.VarChar, 6);

            cmd.Parameters["codice"].Value = cf;
            cmd.Parameters["indirizzo"].Value = indirizzo;
            cmd.Parameters["istat"].Value = istat_comune;

            cmd.Parameters["codmedico"].Value = codice_medico;

            database.Execute(ref cmd);
        }
    }    

    /// <summary>
    /// Returns the first note by codmed for the patient, or an empty string when there is none.
    /// </summary>
    public static string getNota(string codice)
    {
        SqlCommand cmd = new SqlCommand();

        if (codice == "")
        {
            codice = "-1";
        }

        cmd.CommandText = @"SELECT  TOP 1    Note
                            FROM        BloccoAppunti
                            WHERE       codice=@codice order by codmed";

        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        cmd.Parameters["codice"].Value = codice;

        DataTable Note = database.getDataTableFromCmd(ref cmd);

        if (Note.Rows.Count > 0)
        {

            String nota = "";

            foreach (DataRow nt in Note.Rows)
            {
                // TOP 1 means this loop runs at most once. A null Note concatenates as DBNull,
                // whose ToString gives an empty string.
                nota += nt[0];
            }


            return nota;
        }

        return "";
    }

}
