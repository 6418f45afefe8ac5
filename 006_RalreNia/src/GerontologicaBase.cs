/*
 * Reads and writes records in the Gerontologica table, where a row is identified by the pair
 * Codice and Anno rather than by a single id. Lookup, delete and update all filter on both
 * columns, while base_getList filters on Codice alone and can therefore return several rows for
 * one codice, differing by Anno. base_Salva checks IsValid, asks base_getItem whether the pair
 * exists, then calls inserisci or modifica. drToDataField turns each DataRow into a
 * dati_Gerontologica, and both write paths stamp Time_Update, TIME_SINC and USER_UPDATE
 * themselves.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

/// <summary>
/// Abstract and without fields; a derived class exposes the operations and passes codice and anno
/// through to these protected methods.
/// </summary>
public abstract class GerontologicaBase
{
    #region "Protected Methods"
    /// <summary>
    /// Deletes by the Codice and Anno pair only, so rows for the same codice under other anno
    /// values stay in place. Returns true only when Execute gives back a nonzero value.
    /// </summary>
    protected bool base_elimina(string codice, int anno)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [Gerontologica] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        cmd.Parameters["Codice"].Value = codice;
        cmd.Parameters["Anno"].Value = anno;
		return (database.Execute(ref cmd) != 0);		
    }
    /// <summary>
    /// Fetches the record for one codice in one anno, or null when none matches; if several rows
    /// matched, only the first one returned is used.
    /// </summary>
    protected dati_Gerontologica base_getItem(string codice, int anno)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Gerontologica] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        cmd.Parameters["Codice"].Value = codice;
        cmd.Parameters["Anno"].Value = anno;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_Gerontologica ret = null;
        if (dt.Rows.Count > 0)
        {
            ret = drToDataField(dt.Rows[0]);
        }
        return ret;
    }
    /// <summary>
    /// Same filter rule as the Friedwald list. A null, empty or "-1" codice returns all forms.
    /// Anything else is an exact match on Codice across all years.
    /// </summary>
    protected List<dati_Gerontologica> base_getList(string codice)
    {
        // WHERE 1=1 lets the optional Codice condition be appended with a plain AND.
        SqlCommand cmd = new SqlCommand(@"select * from [Gerontologica] 
				WHERE 1=1 ");
		// The filter value is bound as a VarChar(16) parameter. The query has no ORDER BY, so the
		// list comes back in whatever order the server returns, not sorted by Anno.
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1") { cmd.CommandText += " AND [Gerontologica].Codice = " + "@codice"; cmd.Parameters.Add("codice", SqlDbType.VarChar, 16); cmd.Parameters["codice"].Value = codice; }
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        List<dati_Gerontologica> list = new List<dati_Gerontologica>();
        foreach (DataRow dr in dt.Rows)
        {
            list.Add(drToDataField(dr));
        }
        return list;
    }
    /// <summary>
    /// Inserts one record, including Codice and Anno, which together form the key used by
    /// base_getItem, modifica and base_elimina. Every value except USER_UPDATE goes through
    /// database.CheckNull before binding, and both timestamps come from the server's GETDATE().
    /// </summary>
    private bool inserisci(dati_Gerontologica item)
    {
        SqlCommand cmd = new SqlCommand(@"insert into [Gerontologica] ([Codice], [Problemi], [Terapie], [RischioIP], [Peso], [Statura], [Dentatura], [CavoOr], [Vista], [Udito], [Mobilita], [Cammina], [CamminaAltro], [Poltrona], [Letto], [Ulcera], [Sede], [Incontinenza], [Urinaria], [Fecale], [StatoMen], [Vacc1], [Vacc2], [Vacc3], [PDCNome], [PDCInd], [PDCTel], [Time_Update], [USER_UPDATE], [DataCompilazione], [Anno], [TIME_SINC])
				  VALUES (@Codice, @Problemi, @Terapie, @RischioIP, @Peso, @Statura, @Dentatura, @CavoOr, @Vista, @Udito, @Mobilita, @Cammina, @CamminaAltro, @Poltrona, @Letto, @Ulcera, @Sede, @Incontinenza, @Urinaria, @Fecale, @StatoMen, @Vacc1, @Vacc2, @Vacc3, @PDCNome, @PDCInd, @PDCTel, GETDATE(), @USER_UPDATE, @DataCompilazione, @Anno, GETDATE())");
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Problemi", SqlDbType.VarChar, 200);
        // Terapie is the only parameter declared with size int.MaxValue; the other VarChar
        // parameters have fixed sizes between 6 and 255.
        cmd.Parameters.Add("Terapie", SqlDbType.VarChar, int.MaxValue);
        // The bool properties are bound as Bit parameters and the int properties, Peso, Statura,
        // Cammina and Anno, as Int.
        cmd.Parameters.Add("RischioIP", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Peso", SqlDbType.Int, 4);
        cmd.Parameters.Add("Statura", SqlDbType.Int, 4);
        cmd.Parameters.Add("Dentatura", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("CavoOr", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("Vista", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Udito", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Mobilita", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Cammina", SqlDbType.Int, 4);
        cmd.Parameters.Add("CamminaAltro", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("Poltrona", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Letto", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Ulcera", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Sede", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("Incontinenza", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Urinaria", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Fecale", SqlDbType.Bit, 2);
        cmd.Parameters.Add("StatoMen", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Vacc1", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Vacc2", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Vacc3", SqlDbType.Bit, 2);
        cmd.Parameters.Add("PDCNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PDCInd", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PDCTel", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        // DataCompilazione is a DateTime parameter, and its value goes through CheckNull both here
        // and in modifica.
        cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, defaultOutput: "-1232356");
        cmd.Parameters["Problemi"].Value = database.CheckNull(item.problemi, defaultOutput: "-1232356");
        cmd.Parameters["Terapie"].Value = database.CheckNull(item.terapie, defaultOutput: "-1232356");
        cmd.Parameters["RischioIP"].Value = database.CheckNull(item.rischioip, defaultOutput: "-1232356");
        cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, defaultOutput: "-1232356");
        cmd.Parameters["Statura"].Value = database.CheckNull(item.statura, defaultOutput: "-1232356");
        cmd.Parameters["Dentatura"].Value = database.CheckNull(item.dentatura, defaultOutput: "-1232356");
        cmd.Parameters["CavoOr"].Value = database.CheckNull(item.cavoor, defaultOutput: "-1232356");
        cmd.Parameters["Vista"].Value = database.CheckNull(item.vista, defaultOutput: "-1232356");
        cmd.Parameters["Udito"].Value = database.CheckNull(item.udito, defaultOutput: "-1232356");
        cmd.Parameters["Mobilita"].Value = database.CheckNull(item.mobilita, defaultOutput: "-1232356");
        cmd.Parameters["Cammina"].Value = database.CheckNull(item.cammina, defaultOutput: "-1232356");
        cmd.Parameters["CamminaAltro"].Value = database.CheckNull(item.camminaaltro, defaultOutput: "-1232356");
        cmd.Parameters["Poltrona"].Value = database.CheckNull(item.poltrona, defaultOutput: "-1232356");
        cmd.Parameters["Letto"].Value = database.CheckNull(item.letto, defaultOutput: "-1232356");
        cmd.Parameters["Ulcera"].Value = database.CheckNull(item.ulcera, defaultOutput: "-1232356");
        cmd.Parameters["Sede"].Value = database.CheckNull(item.sede, defaultOutput: "-1232356");
        cmd.Parameters["Incontinenza"].Value = database.CheckNull(item.incontinenza, defaultOutput: "-1232356");
        cmd.Parameters["Urinaria"].Value = database.CheckNull(item.urinaria, defaultOutput: "-1232356");
        cmd.Parameters["Fecale"].Value = database.CheckNull(item.fecale, defaultOutput: "-1232356");
        cmd.Parameters["StatoMen"].Value = database.CheckNull(item.statomen, defaultOutput: "-1232356");
        cmd.Parameters["Vacc1"].Value = database.CheckNull(item.vacc1, defaultOutput: "-1232356");
        cmd.Parameters["Vacc2"].Value = database.CheckNull(item.vacc2, defaultOutput: "-1232356");
        cmd.Parameters["Vacc3"].Value = database.CheckNull(item.vacc3, defaultOutput: "-1232356");
        cmd.Parameters["PDCNome"].Value = database.CheckNull(item.pdcnome, defaultOutput: "-1232356");
        cmd.Parameters["PDCInd"].Value = database.CheckNull(item.pdcind, defaultOutput: "-1232356");
        cmd.Parameters["PDCTel"].Value = database.CheckNull(item.pdctel, defaultOutput: "-1232356");
        // USER_UPDATE comes from Global.CodiceMedicoLogin at call time, never from the item, and
        // is bound as VarChar(6).
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, defaultOutput: "-1232356");
        cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, defaultOutput: "-1232356");
        return (database.Execute(ref cmd) != 0);
    }

    /// <summary>
    /// Rewrites every data column of the record found by Codice and Anno. Both appear only in the
    /// WHERE clause, so modifica cannot change them; an item whose anno was changed is looked up
    /// under the new pair by base_Salva and, if that pair is absent, reaches inserisci, leaving the
    /// old row in place.
    /// </summary>
    private bool modifica(dati_Gerontologica item)
    {
        SqlCommand cmd = new SqlCommand(@"update [Gerontologica] SET 
				[Problemi] = @Problemi, [Terapie] = @Terapie, [RischioIP] = @RischioIP, [Peso] = @Peso, [Statura] = @Statura, [Dentatura] = @Dentatura, [CavoOr] = @CavoOr, [Vista] = @Vista, [Udito] = @Udito, [Mobilita] = @Mobilita, [Cammina] = @Cammina, [CamminaAltro] = @CamminaAltro, [Poltrona] = @Poltrona, [Letto] = @Letto, [Ulcera] = @Ulcera, [Sede] = @Sede, [Incontinenza] = @Incontinenza, [Urinaria] = @Urinaria, [Fecale] = @Fecale, [StatoMen] = @StatoMen, [Vacc1] = @Vacc1, [Vacc2] = @Vacc2, [Vacc3] = @Vacc3, [PDCNome] = @PDCNome, [PDCInd] = @PDCInd, [PDCTel] = @PDCTel, Time_Update = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [DataCompilazione] = @DataCompilazione, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Problemi", SqlDbType.VarChar, 200);
        cmd.Parameters.Add("Terapie", SqlDbType.VarChar, int.MaxValue);
        cmd.Parameters.Add("RischioIP", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Peso", SqlDbType.Int, 4);
        cmd.Parameters.Add("Statura", SqlDbType.Int, 4);
        cmd.Parameters.Add("Dentatura", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("CavoOr", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("Vista", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Udito", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Mobilita", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Cammina", SqlDbType.Int, 4);
        cmd.Parameters.Add("CamminaAltro", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("Poltrona", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Letto", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Ulcera", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Sede", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("Incontinenza", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Urinaria", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Fecale", SqlDbType.Bit, 2);
        cmd.Parameters.Add("StatoMen", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Vacc1", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Vacc2", SqlDbType.Bit, 2);
        cmd.Parameters.Add("Vacc3", SqlDbType.Bit, 2);
        cmd.Parameters.Add("PDCNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PDCInd", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PDCTel", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        // Unlike inserisci, the values here are assigned as they are; only DataCompilazione goes
        // through CheckNull, so an unset one goes in as NULL.
        cmd.Parameters["Codice"].Value = item.codice;
        cmd.Parameters["Problemi"].Value = item.problemi;
        cmd.Parameters["Terapie"].Value = item.terapie;
        cmd.Parameters["RischioIP"].Value = item.rischioip;
        cmd.Parameters["Peso"].Value = item.peso;
        cmd.Parameters["Statura"].Value = item.statura;
        cmd.Parameters["Dentatura"].Value = item.dentatura;
        cmd.Parameters["CavoOr"].Value = item.cavoor;
        cmd.Parameters["Vista"].Value = item.vista;
        cmd.Parameters["Udito"].Value = item.udito;
        cmd.Parameters["Mobilita"].Value = item.mobilita;
        cmd.Parameters["Cammina"].Value = item.cammina;
        cmd.Parameters["CamminaAltro"].Value = item.camminaaltro;
        cmd.Parameters["Poltrona"].Value = item.poltrona;
        cmd.Parameters["Letto"].Value = item.letto;
        cmd.Parameters["Ulcera"].Value = item.ulcera;
        cmd.Parameters["Sede"].Value = item.sede;
        cmd.Parameters["Incontinenza"].Value = item.incontinenza;
        cmd.Parameters["Urinaria"].Value = item.urinaria;
        cmd.Parameters["Fecale"].Value = item.fecale;
        cmd.Parameters["StatoMen"].Value = item.statomen;
        cmd.Parameters["Vacc1"].Value = item.vacc1;
        cmd.Parameters["Vacc2"].Value = item.vacc2;
        cmd.Parameters["Vacc3"].Value = item.vacc3;
        cmd.Parameters["PDCNome"].Value = item.pdcnome;
        cmd.Parameters["PDCInd"].Value = item.pdcind;
        cmd.Parameters["PDCTel"].Value = item.pdctel;
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, defaultOutput: "-1232356");
        // Anno is bound as it is and serves only to select the row.
        cmd.Parameters["Anno"].Value = item.anno;
		return (database.Execute(ref cmd) != 0);
    }
    /// <summary>
    /// Maps one row to a dati_Gerontologica. Text columns go through ToString, so a DBNull value
    /// becomes an empty string; bit, int and datetime columns are converted only when they are not
    /// DBNull, and otherwise the property keeps the value it has on a freshly built item.
    /// </summary>
    private dati_Gerontologica drToDataField(DataRow dr)
    {
        dati_Gerontologica item = new dati_Gerontologica();
        item.codice = dr["Codice"].ToString();
        item.problemi = dr["Problemi"].ToString();
        item.terapie = dr["Terapie"].ToString();
        // A stored false and a NULL in RischioIP both read back as false here, and the same holds
        // for the other bit columns, so a loaded item cannot tell them apart.
        if (dr["RischioIP"] != System.DBNull.Value) { item.rischioip = Convert.ToBoolean(dr["RischioIP"]); }
        // Peso and Statura likewise read back the same for a stored 0 and for NULL, as long as the
        // fresh item holds 0.
        if (dr["Peso"] != System.DBNull.Value) { item.peso = Convert.ToInt32(dr["Peso"]); }
        if (dr["Statura"] != System.DBNull.Value) { item.statura = Convert.ToInt32(dr["Statura"]); }
        item.dentatura = dr["Dentatura"].ToString();
        item.cavoor = dr["CavoOr"].ToString();
        if (dr["Vista"] != System.DBNull.Value) { item.vista = Convert.ToBoolean(dr["Vista"]); }
        if (dr["Udito"] != System.DBNull.Value) { item.udito = Convert.ToBoolean(dr["Udito"]); }
        if (dr["Mobilita"] != System.DBNull.Value) { item.mobilita = Convert.ToBoolean(dr["Mobilita"]); }
        if (dr["Cammina"] != System.DBNull.Value) { item.cammina = Convert.ToInt32(dr["Cammina"]); }
        item.camminaaltro = dr["CamminaAltro"].ToString();
        if (dr["Poltrona"] != System.DBNull.Value) { item.poltrona = Convert.ToBoolean(dr["Poltrona"]); }
        if (dr["Letto"] != System.DBNull.Value) { item.letto = Convert.ToBoolean(dr["Letto"]); }
        if (dr["Ulcera"] != System.DBNull.Value) { item.ulcera = Convert.ToBoolean(dr["Ulcera"]); }
        item.sede = dr["Sede"].ToString();
        if (dr["Incontinenza"] != System.DBNull.Value) { item.incontinenza = Convert.ToBoolean(dr["Incontinenza"]); }
        if (dr["Urinaria"] != System.DBNull.Value) { item.urinaria = Convert.ToBoolean(dr["Urinaria"]); }
        if (dr["Fecale"] != System.DBNull.Value) { item.fecale = Convert.ToBoolean(dr["Fecale"]); }
        if (dr["StatoMen"] != System.DBNull.Value) { item.statomen = Convert.ToBoolean(dr["StatoMen"]); }
        if (dr["Vacc1"] != System.DBNull.Value) { item.vacc1 = Convert.ToBoolean(dr["Vacc1"]); }
        if (dr["Vacc2"] != System.DBNull.Value) { item.vacc2 = Convert.ToBoolean(dr["Vacc2"]); }
        if (dr["Vacc3"] != System.DBNull.Value) { item.vacc3 = Convert.ToBoolean(dr["Vacc3"]); }
        item.pdcnome = dr["PDCNome"].ToString();
        item.pdcind = dr["PDCInd"].ToString();
        item.pdctel = dr["PDCTel"].ToString();
        if (dr["DataCompilazione"] != System.DBNull.Value) { item.datacompilazione = Convert.ToDateTime(dr["DataCompilazione"]); }
        // A NULL Anno leaves anno unset, and a later base_Salva would look the record up under
        // that unset value.
        if (dr["Anno"] != System.DBNull.Value) { item.anno = Convert.ToInt32(dr["Anno"]); }
        return item;
    }
    /// <summary>
    /// Returns false without any query when IsValid fails. Otherwise, for example, an item with
    /// codice X1 and anno 3 is updated if base_getItem finds that exact pair and inserted if it
    /// does not, even when X1 already has rows under other anno values.
    /// </summary>
    protected bool base_Salva(dati_Gerontologica item)
    {
        if (!item.IsValid()) { return false; }

        if (this.base_getItem(item.codice, item.anno) == null)
        {
            return inserisci(item);
        }
        else
        {
            return modifica(item);
        }
    }
    #endregion
}
