/*
 * Reads and writes rows of the Friedwald table, each keyed by a UID and turned into a
 * dati_Friedwald by drToDataField. Each query is a parameterized SqlCommand handed to the database
 * helper, which returns either a DataTable or a value that is compared with zero. base_Salva
 * drives both kinds of write: it checks IsValid, looks the UID up with base_getItem, then calls
 * inserisci for a missing row or modifica for an existing one. Both write paths stamp TIME_UPDATE
 * and TIME_SINC with the server's GETDATE() and USER_UPDATE with Global.CodiceMedicoLogin.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

/// <summary>
/// Abstract and without fields, so no state is kept between calls; a derived class exposes the
/// operations and calls these protected base_ methods.
/// </summary>
public abstract class FriedwaldBase
{
    #region "Protected Methods"
    /// <summary>
    /// Deletes by UID and returns true only when database.Execute gives back a nonzero value, so a
    /// UID with no matching row yields false.
    /// </summary>
    protected bool base_elimina(System.Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [Friedwald] 
				WHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
		return (database.Execute(ref cmd) != 0);		
    }
    /// <summary>
    /// Returns the first matching row mapped through drToDataField, or null when the DataTable is
    /// empty; base_Salva relies on that null to choose between insert and update.
    /// </summary>
    protected dati_Friedwald base_getItem(System.Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Friedwald] 
				WHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_Friedwald ret = null;
        if (dt.Rows.Count > 0)
        {
            ret = drToDataField(dt.Rows[0]);
        }
        return ret;
    }
    /// <summary>
    /// A null, empty or "-1" codice means no filter and returns every row. Any other value must
    /// equal Codice, so "12" does not find "A123".
    /// </summary>
    protected List<dati_Friedwald> base_getList(string codice)
    {
        // WHERE 1=1 lets the optional codice condition be appended with a plain AND, whether or
        // not it applies.
        SqlCommand cmd = new SqlCommand(@"select * from [Friedwald] 
				WHERE 1=1 ");
		// The codice value is bound as a VarChar(16) parameter rather than spliced into the text,
		// and the parameter is added only together with the condition, so the unfiltered query
		// carries no parameters.
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1") { cmd.CommandText += " AND [Friedwald].Codice = " + "@codice"; cmd.Parameters.Add("codice", SqlDbType.VarChar, 16); cmd.Parameters["codice"].Value = codice; }
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        List<dati_Friedwald> list = new List<dati_Friedwald>();
        foreach (DataRow dr in dt.Rows)
        {
            list.Add(drToDataField(dr));
        }
        return list;
    }
    /// <summary>
    /// Inserts a new row keyed by the caller's uid; every item value, uid included, goes through
    /// database.CheckNull before binding, while both timestamps come from the server clock rather
    /// than the client.
    /// </summary>
    private bool inserisci(dati_Friedwald item)
    {
        SqlCommand cmd = new SqlCommand(@"insert into [Friedwald] ([UID], [Codice], [Valore], [DataColTotale], [DataColHDL], [DataTrigliceridi], [ColTotale], [ColHDL], [Trigliceridi], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @Valore, @DataColTotale, @DataColHDL, @DataTrigliceridi, @ColTotale, @ColHDL, @Trigliceridi, GETDATE(), @USER_UPDATE, GETDATE())");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Valore", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("DataColTotale", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("DataColHDL", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("DataTrigliceridi", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("ColTotale", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("ColHDL", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("Trigliceridi", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        cmd.Parameters["UID"].Value = database.CheckNull(item.uid, defaultOutput: "-1232356");
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, defaultOutput: "-1232356");
        cmd.Parameters["Valore"].Value = database.CheckNull(item.valore, defaultOutput: "-1232356");
        cmd.Parameters["DataColTotale"].Value = database.CheckNull(item.datacoltotale, defaultOutput: "-1232356");
        cmd.Parameters["DataColHDL"].Value = database.CheckNull(item.datacolhdl, defaultOutput: "-1232356");
        cmd.Parameters["DataTrigliceridi"].Value = database.CheckNull(item.datatrigliceridi, defaultOutput: "-1232356");
        cmd.Parameters["ColTotale"].Value = database.CheckNull(item.coltotale, defaultOutput: "-1232356");
        cmd.Parameters["ColHDL"].Value = database.CheckNull(item.colhdl, defaultOutput: "-1232356");
        cmd.Parameters["Trigliceridi"].Value = database.CheckNull(item.trigliceridi, defaultOutput: "-1232356");
        // USER_UPDATE is taken from Global.CodiceMedicoLogin at the moment of the call, not from
        // the item, and is bound as VarChar(6).
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        return (database.Execute(ref cmd) != 0);
    }

    /// <summary>
    /// Updates the row whose UID matches item.uid. Codice is in the SET list, so a save can move a
    /// record to another codice while it keeps its UID.
    /// </summary>
    private bool modifica(dati_Friedwald item)
    {
        SqlCommand cmd = new SqlCommand(@"update [Friedwald] SET 
				[Codice] = @Codice, [Valore] = @Valore, [DataColTotale] = @DataColTotale, [DataColHDL] = @DataColHDL, [DataTrigliceridi] = @DataTrigliceridi, [ColTotale] = @ColTotale, [ColHDL] = @ColHDL, [Trigliceridi] = @Trigliceridi, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Valore", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("DataColTotale", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("DataColHDL", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("DataTrigliceridi", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("ColTotale", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("ColHDL", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("Trigliceridi", SqlDbType.VarChar, 15);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        // As in inserisci, the text values go through CheckNull, so a null text is stored as NULL.
        cmd.Parameters["UID"].Value = item.uid;
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, defaultOutput: "-1232356");
        cmd.Parameters["Valore"].Value = database.CheckNull(item.valore, defaultOutput: "-1232356");
        cmd.Parameters["DataColTotale"].Value = database.CheckNull(item.datacoltotale, defaultOutput: "-1232356");
        cmd.Parameters["DataColHDL"].Value = database.CheckNull(item.datacolhdl, defaultOutput: "-1232356");
        cmd.Parameters["DataTrigliceridi"].Value = database.CheckNull(item.datatrigliceridi, defaultOutput: "-1232356");
        cmd.Parameters["ColTotale"].Value = database.CheckNull(item.coltotale, defaultOutput: "-1232356");
        cmd.Parameters["ColHDL"].Value = database.CheckNull(item.colhdl, defaultOutput: "-1232356");
        cmd.Parameters["Trigliceridi"].Value = database.CheckNull(item.trigliceridi, defaultOutput: "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return (database.Execute(ref cmd) != 0);
    }
    /// <summary>
    /// Builds a dati_Friedwald from one row. UID is parsed from its string form and is left as on a
    /// freshly built item when the column is DBNull; each text column goes through ToString, so a
    /// DBNull value becomes an empty string, not null.
    /// </summary>
    private dati_Friedwald drToDataField(DataRow dr)
    {
        dati_Friedwald item = new dati_Friedwald();
        if (dr["UID"] != System.DBNull.Value) { item.uid = System.Guid.Parse(dr["UID"].ToString()); }
        item.codice = dr["Codice"].ToString();
        item.valore = dr["Valore"].ToString();
        item.datacoltotale = dr["DataColTotale"].ToString();
        item.datacolhdl = dr["DataColHDL"].ToString();
        item.datatrigliceridi = dr["DataTrigliceridi"].ToString();
        item.coltotale = dr["ColTotale"].ToString();
        item.colhdl = dr["ColHDL"].ToString();
        item.trigliceridi = dr["Trigliceridi"].ToString();
        return item;
    }
    /// <summary>
    /// An item that fails IsValid gets false before any query runs. Otherwise the existence check
    /// picks the path: a new item whose UID has no row goes to inserisci, while an item loaded,
    /// edited and saved again goes to modifica. The lookup and the write are two separate commands.
    /// </summary>
    protected bool base_Salva(dati_Friedwald item)
    {
        if (!item.IsValid()) { return false; }

        if (this.base_getItem(item.uid) == null)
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
