/*
 * Reads, writes and deletes rows of the SchedeGIDiabete table for dati_SchedeGIDiabete items, each
 * row found by the three values Anno, Revisione and CF together. Each method builds its own
 * parameterized SqlCommand and hands it to database.Execute or database.getDataTableFromCmd, so
 * connection handling is left to that helper. Reads go through drToDataField, which turns one
 * DataRow into an item. base_Salva is the only way here to store an item: it checks item.IsValid,
 * looks the row up with base_getItem, then calls inserisci or modifica. The class is abstract and
 * its entry points are protected, so only a subclass can call them.
 */
using System;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// The class holds no fields, and every call builds a fresh SqlCommand, so calls share no state
/// within this class.
/// </summary>
public abstract class SchedeGIDiabeteBase
{
    #region METODI BASE
    //metodo che elimina il record passato
    protected bool base_elimina(int anno, int revisione, string cf)
    {
        // Deletes the row matching all three key values; returns true only when database.Execute
        // returns a non-zero value.
        SqlCommand cmd = new SqlCommand(@"delete from [SchedeGIDiabete] 
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");
        cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
        // CF is declared as VarChar of 16, so only the first 16 characters of cf are sent; the
        // same size is used for CF in every command here, which keeps lookups, updates and deletes
        // matching on the same text.
        cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
        cmd.Parameters["Anno"].Value = anno;
        cmd.Parameters["Revisione"].Value = revisione;
        cmd.Parameters["CF"].Value = cf;
        return database.Execute(ref cmd) != 0;
    }

    /// <summary>
    /// Returns the row matching the three key values, converted by drToDataField, or null when none
    /// matches; base_Salva relies on that null to choose between insert and update.
    /// </summary>
    protected dati_SchedeGIDiabete base_getItem(int anno, int revisione, string cf)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [SchedeGIDiabete] 
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");
        cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
        cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
        cmd.Parameters["Anno"].Value = anno;
        cmd.Parameters["Revisione"].Value = revisione;
        cmd.Parameters["CF"].Value = cf;
        System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_SchedeGIDiabete item = null;
        // If several rows shared the key, only the first row returned is used, and with no ORDER
        // BY the query does not fix which one that is.
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }

    /// <summary>
    /// Returns every row, or only the rows whose Codice equals codice; the list is empty, never
    /// null, when nothing matches.
    /// </summary>
    protected System.Collections.Generic.List<dati_SchedeGIDiabete> base_getList(int codice)
    {
        // WHERE 1=1 lets the optional filter be appended with a plain AND whichever branch is
        // taken.
        SqlCommand cmd = new SqlCommand(@"select * from [SchedeGIDiabete] 
				WHERE 1=1 ");
        // An int's text is never empty, so only -1 turns the filter off: codice 7 produces AND
        // [SchedeGIDiabete].Codice = @codice with @codice set to 7, while -1 returns the whole
        // table; 0 still filters, on Codice 0.
        if ((codice.ToString() != "") && (codice.ToString() != "-1"))
        {
            cmd.CommandText += " AND [SchedeGIDiabete].Codice = @codice";
            cmd.Parameters.Add("codice", SqlDbType.Int, 4);
            cmd.Parameters["codice"].Value = codice;
        }


        System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
        System.Collections.Generic.List<dati_SchedeGIDiabete> lista = new System.Collections.Generic.List<dati_SchedeGIDiabete>();
        foreach (System.Data.DataRow dr in dt.Rows)
        {
            lista.Add(drToDataField(dr));
        }
        return lista;
    }
    #endregion METODI BASE

    #region METODI PRIVATI
    /// <summary>
    /// Inserts a new row built from the item's fields; TIME_UPDATE and TIME_SINC are not parameters
    /// but take the server's GETDATE() value, and USER_UPDATE comes from Global.CodiceMedicoLogin
    /// rather than from the item.
    /// </summary>
    private bool inserisci(dati_SchedeGIDiabete item)
    {
        // The column list and the VALUES list pair up by position, so a new column needs an entry
        // in both, plus a parameter added and assigned below.
        SqlCommand cmd = new SqlCommand(@"insert into [SchedeGIDiabete] ([Codice], [DataCompilazione], [Anno], [Revisione], [AutocontrolloGlicemico], [IspezionePiede], [Alimentazione], [AttivitaMotoria], [Autocontrollo], [PrevenzionePiede], [TIME_UPDATE], [USER_UPDATE], [Peso], [Altezza], [BMI], [CircAdd], [Pressione], [HB], [Albuminuria], [Creatininemia], [Uricemia], [LDL], [ColTotale], [Trigliceridi], [AST], [ALT], [GGT], [ECG], [OCULARE], [EMOCROMO], [DIABETE], [CARDIOLOGICA], [OCULISTICA], [NEFROLOGICA], [NEUROLOGICA], [CF], [Pmax], [Pmin], [TIME_SINC])
				  VALUES (@Codice, @DataCompilazione, @Anno, @Revisione, @AutocontrolloGlicemico, @IspezionePiede, @Alimentazione, @AttivitaMotoria, @Autocontrollo, @PrevenzionePiede, GETDATE(), @USER_UPDATE, @Peso, @Altezza, @BMI, @CircAdd, @Pressione, @HB, @Albuminuria, @Creatininemia, @Uricemia, @LDL, @ColTotale, @Trigliceridi, @AST, @ALT, @GGT, @ECG, @OCULARE, @EMOCROMO, @DIABETE, @CARDIOLOGICA, @OCULISTICA, @NEFROLOGICA, @NEUROLOGICA, @CF, @Pmax, @Pmin, GETDATE())");
        cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
        cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
        cmd.Parameters.Add("AutocontrolloGlicemico", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("IspezionePiede", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Alimentazione", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("AttivitaMotoria", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Autocontrollo", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PrevenzionePiede", SqlDbType.DateTime, 16);
        // USER_UPDATE is VarChar of 6, so at most six characters of Global.CodiceMedicoLogin are
        // sent.
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Peso", SqlDbType.Float, 8);
        cmd.Parameters.Add("Altezza", SqlDbType.Float, 8);
        // BMI, CircAdd, Pressione and several lab values are text columns of up to 10 characters,
        // while Peso, Altezza, HB and LDL are Float and Pmax and Pmin are Int.
        cmd.Parameters.Add("BMI", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("CircAdd", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Pressione", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("HB", SqlDbType.Float, 8);
        cmd.Parameters.Add("Albuminuria", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Creatininemia", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Uricemia", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("LDL", SqlDbType.Float, 8);
        cmd.Parameters.Add("ColTotale", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Trigliceridi", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("AST", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("ALT", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("GGT", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("ECG", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("OCULARE", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("EMOCROMO", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DIABETE", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("CARDIOLOGICA", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("OCULISTICA", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("NEFROLOGICA", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("NEUROLOGICA", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Pmax", SqlDbType.Int, 4);
        cmd.Parameters.Add("Pmin", SqlDbType.Int, 4);
        // Every item value, dates and numbers alike, passes through database.CheckNull with the
        // same second argument, so whatever that helper does to a value applies to every column on
        // insert.
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
        cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
        cmd.Parameters["Revisione"].Value = database.CheckNull(item.revisione, "-1232356");
        cmd.Parameters["AutocontrolloGlicemico"].Value = database.CheckNull(item.autocontrolloglicemico, "-1232356");
        cmd.Parameters["IspezionePiede"].Value = database.CheckNull(item.ispezionepiede, "-1232356");
        cmd.Parameters["Alimentazione"].Value = database.CheckNull(item.alimentazione, "-1232356");
        cmd.Parameters["AttivitaMotoria"].Value = database.CheckNull(item.attivitamotoria, "-1232356");
        cmd.Parameters["Autocontrollo"].Value = database.CheckNull(item.autocontrollo, "-1232356");
        cmd.Parameters["PrevenzionePiede"].Value = database.CheckNull(item.prevenzionepiede, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
        cmd.Parameters["Altezza"].Value = database.CheckNull(item.altezza, "-1232356");
        cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
        cmd.Parameters["CircAdd"].Value = database.CheckNull(item.circadd, "-1232356");
        cmd.Parameters["Pressione"].Value = database.CheckNull(item.pressione, "-1232356");
        cmd.Parameters["HB"].Value = database.CheckNull(item.hb, "-1232356");
        cmd.Parameters["Albuminuria"].Value = database.CheckNull(item.albuminuria, "-1232356");
        cmd.Parameters["Creatininemia"].Value = database.CheckNull(item.creatininemia, "-1232356");
        cmd.Parameters["Uricemia"].Value = database.CheckNull(item.uricemia, "-1232356");
        cmd.Parameters["LDL"].Value = database.CheckNull(item.ldl, "-1232356");
        cmd.Parameters["ColTotale"].Value = database.CheckNull(item.coltotale, "-1232356");
        cmd.Parameters["Trigliceridi"].Value = database.CheckNull(item.trigliceridi, "-1232356");
        cmd.Parameters["AST"].Value = database.CheckNull(item.ast, "-1232356");
        cmd.Parameters["ALT"].Value = database.CheckNull(item.alt, "-1232356");
        cmd.Parameters["GGT"].Value = database.CheckNull(item.ggt, "-1232356");
        cmd.Parameters["ECG"].Value = database.CheckNull(item.ecg, "-1232356");
        cmd.Parameters["OCULARE"].Value = database.CheckNull(item.oculare, "-1232356");
        cmd.Parameters["EMOCROMO"].Value = database.CheckNull(item.emocromo, "-1232356");
        cmd.Parameters["DIABETE"].Value = database.CheckNull(item.diabete, "-1232356");
        cmd.Parameters["CARDIOLOGICA"].Value = database.CheckNull(item.cardiologica, "-1232356");
        cmd.Parameters["OCULISTICA"].Value = database.CheckNull(item.oculistica, "-1232356");
        cmd.Parameters["NEFROLOGICA"].Value = database.CheckNull(item.nefrologica, "-1232356");
        cmd.Parameters["NEUROLOGICA"].Value = database.CheckNull(item.neurologica, "-1232356");
        cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
        cmd.Parameters["Pmax"].Value = database.CheckNull(item.pmax, "-1232356");
        cmd.Parameters["Pmin"].Value = database.CheckNull(item.pmin, "-1232356");
        // Returns true only when database.Execute returns a non-zero value; base_Salva passes this
        // result straight back to its caller.
        return database.Execute(ref cmd) != 0;
    }

    /// <summary>
    /// Overwrites the row found by Anno, Revisione and CF with the item's other values; those three
    /// appear only in the WHERE clause, so an update never moves a row to another key, while Codice
    /// is rewritten like any other column.
    /// </summary>
    private bool modifica(dati_SchedeGIDiabete item)
    {
        // TIME_UPDATE and TIME_SINC are both reset to GETDATE(), as inserisci sets them, so after
        // either path they hold the time of the latest write.
        SqlCommand cmd = new SqlCommand(@"update [SchedeGIDiabete] SET 
				[Codice] = @Codice, [DataCompilazione] = @DataCompilazione, [AutocontrolloGlicemico] = @AutocontrolloGlicemico, [IspezionePiede] = @IspezionePiede, [Alimentazione] = @Alimentazione, [AttivitaMotoria] = @AttivitaMotoria, [Autocontrollo] = @Autocontrollo, [PrevenzionePiede] = @PrevenzionePiede, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Peso] = @Peso, [Altezza] = @Altezza, [BMI] = @BMI, [CircAdd] = @CircAdd, [Pressione] = @Pressione, [HB] = @HB, [Albuminuria] = @Albuminuria, [Creatininemia] = @Creatininemia, [Uricemia] = @Uricemia, [LDL] = @LDL, [ColTotale] = @ColTotale, [Trigliceridi] = @Trigliceridi, [AST] = @AST, [ALT] = @ALT, [GGT] = @GGT, [ECG] = @ECG, [OCULARE] = @OCULARE, [EMOCROMO] = @EMOCROMO, [DIABETE] = @DIABETE, [CARDIOLOGICA] = @CARDIOLOGICA, [OCULISTICA] = @OCULISTICA, [NEFROLOGICA] = @NEFROLOGICA, [NEUROLOGICA] = @NEUROLOGICA, [Pmax] = @Pmax, [Pmin] = @Pmin, TIME_SINC = GETDATE()
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");
        cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
        cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
        cmd.Parameters.Add("AutocontrolloGlicemico", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("IspezionePiede", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Alimentazione", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("AttivitaMotoria", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Autocontrollo", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PrevenzionePiede", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Peso", SqlDbType.Float, 8);
        cmd.Parameters.Add("Altezza", SqlDbType.Float, 8);
        cmd.Parameters.Add("BMI", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("CircAdd", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Pressione", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("HB", SqlDbType.Float, 8);
        cmd.Parameters.Add("Albuminuria", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Creatininemia", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Uricemia", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("LDL", SqlDbType.Float, 8);
        cmd.Parameters.Add("ColTotale", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Trigliceridi", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("AST", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("ALT", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("GGT", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("ECG", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("OCULARE", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("EMOCROMO", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DIABETE", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("CARDIOLOGICA", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("OCULISTICA", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("NEFROLOGICA", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("NEUROLOGICA", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Pmax", SqlDbType.Int, 4);
        cmd.Parameters.Add("Pmin", SqlDbType.Int, 4);
        // Non-date values are assigned as they are, without the database.CheckNull wrapping used
        // in inserisci. Dates pass through database.CheckNull as in inserisci.
        cmd.Parameters["Codice"].Value = item.codice;
        cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
        cmd.Parameters["Anno"].Value = item.anno;
        cmd.Parameters["Revisione"].Value = item.revisione;
        cmd.Parameters["AutocontrolloGlicemico"].Value = database.CheckNull(item.autocontrolloglicemico, "-1232356");
        cmd.Parameters["IspezionePiede"].Value = database.CheckNull(item.ispezionepiede, "-1232356");
        cmd.Parameters["Alimentazione"].Value = database.CheckNull(item.alimentazione, "-1232356");
        cmd.Parameters["AttivitaMotoria"].Value = database.CheckNull(item.attivitamotoria, "-1232356");
        cmd.Parameters["Autocontrollo"].Value = database.CheckNull(item.autocontrollo, "-1232356");
        cmd.Parameters["PrevenzionePiede"].Value = database.CheckNull(item.prevenzionepiede, "-1232356");
        // USER_UPDATE again comes from Global.CodiceMedicoLogin, so the login that saved last is
        // recorded, not any value on the item.
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["Peso"].Value = item.peso;
        cmd.Parameters["Altezza"].Value = item.altezza;
        cmd.Parameters["BMI"].Value = item.bmi;
        cmd.Parameters["CircAdd"].Value = item.circadd;
        cmd.Parameters["Pressione"].Value = item.pressione;
        cmd.Parameters["HB"].Value = item.hb;
        cmd.Parameters["Albuminuria"].Value = item.albuminuria;
        cmd.Parameters["Creatininemia"].Value = item.creatininemia;
        cmd.Parameters["Uricemia"].Value = item.uricemia;
        cmd.Parameters["LDL"].Value = item.ldl;
        cmd.Parameters["ColTotale"].Value = item.coltotale;
        cmd.Parameters["Trigliceridi"].Value = item.trigliceridi;
        cmd.Parameters["AST"].Value = item.ast;
        cmd.Parameters["ALT"].Value = item.alt;
        cmd.Parameters["GGT"].Value = item.ggt;
        cmd.Parameters["ECG"].Value = database.CheckNull(item.ecg, "-1232356");
        cmd.Parameters["OCULARE"].Value = database.CheckNull(item.oculare, "-1232356");
        cmd.Parameters["EMOCROMO"].Value = database.CheckNull(item.emocromo, "-1232356");
        cmd.Parameters["DIABETE"].Value = database.CheckNull(item.diabete, "-1232356");
        cmd.Parameters["CARDIOLOGICA"].Value = database.CheckNull(item.cardiologica, "-1232356");
        cmd.Parameters["OCULISTICA"].Value = database.CheckNull(item.oculistica, "-1232356");
        cmd.Parameters["NEFROLOGICA"].Value = database.CheckNull(item.nefrologica, "-1232356");
        cmd.Parameters["NEUROLOGICA"].Value = database.CheckNull(item.neurologica, "-1232356");
        // CF, Anno and Revisione only select the row to overwrite; base_Salva calls this method
        // only after base_getItem has found a row with these values.
        cmd.Parameters["CF"].Value = item.cf;
        cmd.Parameters["Pmax"].Value = item.pmax;
        cmd.Parameters["Pmin"].Value = item.pmin;
        return database.Execute(ref cmd) != 0;
    }

    /// <summary>
    /// Builds a new dati_SchedeGIDiabete from one row; a DBNull column is skipped, so that property
    /// keeps whatever value the new item starts with. The row must contain every column named here,
    /// as select * gives, or the DataRow indexer throws.
    /// </summary>
    private dati_SchedeGIDiabete drToDataField(DataRow dr)
    {
        dati_SchedeGIDiabete item = new dati_SchedeGIDiabete();
        if (dr["Codice"] != System.DBNull.Value)
            item.codice = Convert.ToInt32(dr["Codice"]);
        if (dr["DataCompilazione"] != System.DBNull.Value)
            item.datacompilazione = Convert.ToDateTime(dr["DataCompilazione"]);
        if (dr["Anno"] != System.DBNull.Value)
            item.anno = Convert.ToInt32(dr["Anno"]);
        if (dr["Revisione"] != System.DBNull.Value)
            item.revisione = Convert.ToInt32(dr["Revisione"]);
        if (dr["AutocontrolloGlicemico"] != System.DBNull.Value)
            item.autocontrolloglicemico = Convert.ToDateTime(dr["AutocontrolloGlicemico"]);
        if (dr["IspezionePiede"] != System.DBNull.Value)
            item.ispezionepiede = Convert.ToDateTime(dr["IspezionePiede"]);
        if (dr["Alimentazione"] != System.DBNull.Value)
            item.alimentazione = Convert.ToDateTime(dr["Alimentazione"]);
        if (dr["AttivitaMotoria"] != System.DBNull.Value)
            item.attivitamotoria = Convert.ToDateTime(dr["AttivitaMotoria"]);
        if (dr["Autocontrollo"] != System.DBNull.Value)
            item.autocontrollo = Convert.ToDateTime(dr["Autocontrollo"]);
        if (dr["PrevenzionePiede"] != System.DBNull.Value)
            item.prevenzionepiede = Convert.ToDateTime(dr["PrevenzionePiede"]);
        if (dr["Peso"] != System.DBNull.Value)
            item.peso = Convert.ToDouble(dr["Peso"]);
        if (dr["Altezza"] != System.DBNull.Value)
            item.altezza = Convert.ToDouble(dr["Altezza"]);
        // Text columns are copied with ToString and no DBNull check; DBNull.ToString gives an
        // empty string, so a NULL BMI comes back as an empty string, not null.
        item.bmi = dr["BMI"].ToString();
        item.circadd = dr["CircAdd"].ToString();
        item.pressione = dr["Pressione"].ToString();
        if (dr["HB"] != System.DBNull.Value)
            item.hb = Convert.ToDouble(dr["HB"]);
        item.albuminuria = dr["Albuminuria"].ToString();
        item.creatininemia = dr["Creatininemia"].ToString();
        item.uricemia = dr["Uricemia"].ToString();
        if (dr["LDL"] != System.DBNull.Value)
            item.ldl = Convert.ToDouble(dr["LDL"]);
        item.coltotale = dr["ColTotale"].ToString();
        item.trigliceridi = dr["Trigliceridi"].ToString();
        item.ast = dr["AST"].ToString();
        item.alt = dr["ALT"].ToString();
        item.ggt = dr["GGT"].ToString();
        if (dr["ECG"] != System.DBNull.Value)
            item.ecg = Convert.ToDateTime(dr["ECG"]);
        if (dr["OCULARE"] != System.DBNull.Value)
            item.oculare = Convert.ToDateTime(dr["OCULARE"]);
        if (dr["EMOCROMO"] != System.DBNull.Value)
            item.emocromo = Convert.ToDateTime(dr["EMOCROMO"]);
        if (dr["DIABETE"] != System.DBNull.Value)
            item.diabete = Convert.ToDateTime(dr["DIABETE"]);
        if (dr["CARDIOLOGICA"] != System.DBNull.Value)
            item.cardiologica = Convert.ToDateTime(dr["CARDIOLOGICA"]);
        if (dr["OCULISTICA"] != System.DBNull.Value)
            item.oculistica = Convert.ToDateTime(dr["OCULISTICA"]);
        if (dr["NEFROLOGICA"] != System.DBNull.Value)
            item.nefrologica = Convert.ToDateTime(dr["NEFROLOGICA"]);
        if (dr["NEUROLOGICA"] != System.DBNull.Value)
            item.neurologica = Convert.ToDateTime(dr["NEUROLOGICA"]);
        // CF is read as text like the other string columns, so a NULL CF becomes an empty string.
        item.cf = dr["CF"].ToString();
        if (dr["Pmax"] != System.DBNull.Value)
            item.pmax = Convert.ToInt32(dr["Pmax"]);
        if (dr["Pmin"] != System.DBNull.Value)
            item.pmin = Convert.ToInt32(dr["Pmin"]);
        return item;
    }
    #endregion METODI PRIVATI

    /// <summary>
    /// Saves the item by insert or update; when item.IsValid() is false it returns false and
    /// touches no table.
    /// </summary>
    protected bool base_Salva(dati_SchedeGIDiabete item)
    {
        if (!item.IsValid())
            return false;
        // The row is looked up by anno, revisione and cf: an item with revisione 2 whose row
        // exists is overwritten by modifica, while revisione 3 with the same anno and cf gets a
        // new row from inserisci.
        if (base_getItem(item.anno, item.revisione, item.cf) == null)
            return (inserisci(item));
        else
            return modifica(item);
    }
}
