/*
 * Reads and writes rows of the CertINPS table through the shared database helper, mapping each row
 * to a dati_CertINPS item. base_getItem and base_getList run a select and pass each returned row
 * through drToDataField, and base_elimina deletes by UID. base_Salva first checks item.IsValid. It
 * then calls base_getItem on the item's uid to choose between inserisci, used when no row has that
 * uid, and modifica, which overwrites the row that has it. Both write paths stamp the row with the
 * server clock and with Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Subclasses reach the table only through the protected base_ methods; inserisci, modifica and
/// drToDataField are private, so every insert or update passes through base_Salva's validity check
/// and lookup.
/// </summary>
public abstract class CertINPSBase
{
    /// <summary>
    /// Deletes the row whose UID matches and returns true when Execute reports a nonzero result;
    /// the uid is bound as a UniqueIdentifier parameter rather than spliced into the SQL text.
    /// </summary>
    protected bool base_elimina(Guid uid)
    {
        SqlCommand cmd = new SqlCommand("delete from [CertINPS] \r\n\t\t\t\tWHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier,16);
        cmd.Parameters["UID"].Value = uid;
        return database.Execute(ref cmd) != 0;
    }
    /// <summary>
    /// Returns the first matching row mapped by drToDataField, or null when no row has this uid;
    /// base_Salva relies on that null to decide that an insert is needed.
    /// </summary>
    protected dati_CertINPS base_getItem(Guid uid)
    {
        SqlCommand cmd = new SqlCommand("select * from [CertINPS] \r\n\t\t\t\tWHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier,16); 
        cmd.Parameters["UID"].Value = uid;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_CertINPS ret = null;
        if (dt.Rows.Count > 0)
        {
            ret = drToDataField(dt.Rows[0]);
        }
        return ret;
    }
    /// <summary>
    /// Returns every row when codice is null, empty or "-1", and otherwise only the rows whose
    /// Codice equals it; an empty result gives an empty list, not null.
    /// </summary>
    protected List<dati_CertINPS> base_getList(string codice)
    {
        // WHERE 1=1 is always true, so the optional filter below can be appended with a plain AND
        // whether or not it is used.
        SqlCommand cmd = new SqlCommand("select * from [CertINPS] \r\n\t\t\t\tWHERE 1=1 ");
        // Example: with codice "-1" this block is skipped and the whole table is listed; with
        // "123" the AND clause is added.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            // This is an exact match, so "123" finds only the code 123. The code stays a
            // parameter.
            cmd.CommandText += " AND [CertINPS].Codice = @codice";
            cmd.Parameters.Add("codice", SqlDbType.VarChar,16); 
            cmd.Parameters["codice"].Value = codice;
        }
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        List<dati_CertINPS> ret = new List<dati_CertINPS>();
        // The select has no ORDER BY, so the list follows whatever order SQL Server returns the
        // rows in.
        foreach (DataRow dr in dt.Rows)
        {
            ret.Add(drToDataField(dr));
        }
        return ret;
    }
    /// <summary>
    /// Inserts a new row using the uid already on the item, since base_Salva calls this only after
    /// finding no row with item.uid; nothing here generates a key.
    /// </summary>
    private bool inserisci(dati_CertINPS item)
    {
        // TIME_UPDATE and TIME_SINC take GETDATE() on the server, so they have no parameters; each
        // of the other 25 columns has one named parameter.
        SqlCommand cmd = new SqlCommand("insert into [CertINPS] ([Codice], [Progr], [DataPrognosi], [DataInizio], [DataRilascio], [CodiceNosologico], [Turno], [Inizio], [Continuazione], [Ricaduta], [Diagnosi], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [ICD9CM], [protocolloSAC], [dataAccoglienza], [Telematico], [TipoVisita], [UID], [NominativoMedPresc], [RuoloMedico], [GiornataLavorata], [Trauma], [Agevolazione], [documenturi], [TIME_SINC])\r\n\t\t\t\t  VALUES (@Codice, @Progr, @DataPrognosi, @DataInizio, @DataRilascio, @CodiceNosologico, @Turno, @Inizio, @Continuazione, @Ricaduta, @Diagnosi, @MedPresc, GETDATE(), @USER_UPDATE, @ICD9CM, @protocolloSAC, @dataAccoglienza, @Telematico, @TipoVisita, @UID, @NominativoMedPresc, @RuoloMedico, @GiornataLavorata, @Trauma, @Agevolazione, @documenturi, GETDATE())");
        // These names must match the @ names in the SQL text and the keys used when the values are
        // set below; adding a column means changing all three places, plus the same places in
        // modifica and drToDataField.
        cmd.Parameters.Add("Codice", SqlDbType.VarChar,16);
		cmd.Parameters.Add("Progr", SqlDbType.Int,4);
		cmd.Parameters.Add("DataPrognosi", SqlDbType.DateTime,16);
		cmd.Parameters.Add("DataInizio", SqlDbType.DateTime,16);
		cmd.Parameters.Add("DataRilascio", SqlDbType.DateTime,16);
		cmd.Parameters.Add("CodiceNosologico", SqlDbType.VarChar,3);
		cmd.Parameters.Add("Turno", SqlDbType.Bit,2);
		cmd.Parameters.Add("Inizio", SqlDbType.Bit,2);
		cmd.Parameters.Add("Continuazione", SqlDbType.Bit,2);
		cmd.Parameters.Add("Ricaduta", SqlDbType.Bit,2);
		cmd.Parameters.Add("Diagnosi", SqlDbType.VarChar,255);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar,7);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar,6);
		cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar,50);
		cmd.Parameters.Add("protocolloSAC", SqlDbType.VarChar,23);
		cmd.Parameters.Add("dataAccoglienza", SqlDbType.DateTime,16);
		cmd.Parameters.Add("Telematico", SqlDbType.Bit,2);
		cmd.Parameters.Add("TipoVisita", SqlDbType.VarChar,2);
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier,16);
		cmd.Parameters.Add("NominativoMedPresc", SqlDbType.VarChar,255);
		cmd.Parameters.Add("RuoloMedico", SqlDbType.Int,4);
		cmd.Parameters.Add("GiornataLavorata", SqlDbType.Int,4);
		cmd.Parameters.Add("Trauma", SqlDbType.Int,4);
		cmd.Parameters.Add("Agevolazione", SqlDbType.Int,4);
		cmd.Parameters.Add("documenturi", SqlDbType.VarChar,255);
        // On insert every item field goes through CheckNull with the same second argument, as on
        // the update path.
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Progr"].Value = database.CheckNull(item.progr, "-1232356");
		cmd.Parameters["DataPrognosi"].Value = database.CheckNull(item.dataprognosi, "-1232356");
		cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		cmd.Parameters["DataRilascio"].Value = database.CheckNull(item.datarilascio, "-1232356");
		cmd.Parameters["CodiceNosologico"].Value = database.CheckNull(item.codicenosologico, "-1232356");
		cmd.Parameters["Turno"].Value = database.CheckNull(item.turno, "-1232356");
		cmd.Parameters["Inizio"].Value = database.CheckNull(item.inizio, "-1232356");
		cmd.Parameters["Continuazione"].Value = database.CheckNull(item.continuazione, "-1232356");
		cmd.Parameters["Ricaduta"].Value = database.CheckNull(item.ricaduta, "-1232356");
		cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		// USER_UPDATE ignores the item and records Global.CodiceMedicoLogin, the same value the
		// update path writes.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["ICD9CM"].Value = database.CheckNull(item.icd9cm, "-1232356");
		cmd.Parameters["protocolloSAC"].Value = database.CheckNull(item.protocollosac, "-1232356");
		cmd.Parameters["dataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza, "-1232356");
		cmd.Parameters["Telematico"].Value = database.CheckNull(item.telematico, "-1232356");
		cmd.Parameters["TipoVisita"].Value = database.CheckNull(item.tipovisita, "-1232356");
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["NominativoMedPresc"].Value = database.CheckNull(item.nominativomedpresc, "-1232356");
		cmd.Parameters["RuoloMedico"].Value = database.CheckNull(item.ruolomedico, "-1232356");
		cmd.Parameters["GiornataLavorata"].Value = database.CheckNull(item.giornatalavorata, "-1232356");
		cmd.Parameters["Trauma"].Value = database.CheckNull(item.trauma, "-1232356");
		cmd.Parameters["Agevolazione"].Value = database.CheckNull(item.agevolazione, "-1232356");
		cmd.Parameters["documenturi"].Value = database.CheckNull(item.documenturi, "-1232356");
        // Returns true when Execute reports a nonzero result; it does not read the row back.
        return database.Execute(ref cmd) != 0;
    }
    /// <summary>
    /// Overwrites every listed column of the row whose UID equals item.uid with the item's values,
    /// so a field left at its default replaces what was stored. UID itself is only matched and
    /// never changed.
    /// </summary>
    private bool modifica(dati_CertINPS item)
    {
        // TIME_UPDATE and TIME_SINC are reset to GETDATE() on every update, and USER_UPDATE is
        // overwritten with the current login.
        SqlCommand cmd = new SqlCommand("update [CertINPS] SET \r\n\t\t\t\t[Codice] = @Codice, [Progr] = @Progr, [DataPrognosi] = @DataPrognosi, [DataInizio] = @DataInizio, [DataRilascio] = @DataRilascio, [CodiceNosologico] = @CodiceNosologico, [Turno] = @Turno, [Inizio] = @Inizio, [Continuazione] = @Continuazione, [Ricaduta] = @Ricaduta, [Diagnosi] = @Diagnosi, [MedPresc] = @MedPresc, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [ICD9CM] = @ICD9CM, [protocolloSAC] = @protocolloSAC, [dataAccoglienza] = @dataAccoglienza, [Telematico] = @Telematico, [TipoVisita] = @TipoVisita, [NominativoMedPresc] = @NominativoMedPresc, [RuoloMedico] = @RuoloMedico, [GiornataLavorata] = @GiornataLavorata, [Trauma] = @Trauma, [Agevolazione] = @Agevolazione, [documenturi] = @documenturi, TIME_SINC = GETDATE()\r\n\t\t\t\tWHERE [UID] = @UID");
        cmd.Parameters.Add("Codice", SqlDbType.VarChar,16);
		cmd.Parameters.Add("Progr", SqlDbType.Int,4);
		cmd.Parameters.Add("DataPrognosi", SqlDbType.DateTime,16);
		cmd.Parameters.Add("DataInizio", SqlDbType.DateTime,16);
		cmd.Parameters.Add("DataRilascio", SqlDbType.DateTime,16);
		cmd.Parameters.Add("CodiceNosologico", SqlDbType.VarChar,3);
		cmd.Parameters.Add("Turno", SqlDbType.Bit,2);
		cmd.Parameters.Add("Inizio", SqlDbType.Bit,2);
		cmd.Parameters.Add("Continuazione", SqlDbType.Bit,2);
		cmd.Parameters.Add("Ricaduta", SqlDbType.Bit,2);
		cmd.Parameters.Add("Diagnosi", SqlDbType.VarChar,255);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar,7);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar,6);
		cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar,50);
		cmd.Parameters.Add("protocolloSAC", SqlDbType.VarChar,23);
		cmd.Parameters.Add("dataAccoglienza", SqlDbType.DateTime,16);
		cmd.Parameters.Add("Telematico", SqlDbType.Bit,2);
		cmd.Parameters.Add("TipoVisita", SqlDbType.VarChar,2);
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier,16);
		cmd.Parameters.Add("NominativoMedPresc", SqlDbType.VarChar,255);
		cmd.Parameters.Add("RuoloMedico", SqlDbType.Int,4);
		cmd.Parameters.Add("GiornataLavorata", SqlDbType.Int,4);
		cmd.Parameters.Add("Trauma", SqlDbType.Int,4);
		cmd.Parameters.Add("Agevolazione", SqlDbType.Int,4);
		cmd.Parameters.Add("documenturi", SqlDbType.VarChar,255);
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Progr"].Value = database.CheckNull(item.progr, "-1232356");
		cmd.Parameters["DataPrognosi"].Value = database.CheckNull(item.dataprognosi, "-1232356");
		cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		cmd.Parameters["DataRilascio"].Value = database.CheckNull(item.datarilascio, "-1232356");
		cmd.Parameters["CodiceNosologico"].Value = database.CheckNull(item.codicenosologico, "-1232356");
		cmd.Parameters["Turno"].Value = database.CheckNull(item.turno, "-1232356");
		cmd.Parameters["Inizio"].Value = database.CheckNull(item.inizio, "-1232356");
		cmd.Parameters["Continuazione"].Value = database.CheckNull(item.continuazione, "-1232356");
		cmd.Parameters["Ricaduta"].Value = database.CheckNull(item.ricaduta, "-1232356");
		cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["ICD9CM"].Value = database.CheckNull(item.icd9cm, "-1232356");
		cmd.Parameters["protocolloSAC"].Value = database.CheckNull(item.protocollosac, "-1232356");
		cmd.Parameters["dataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza, "-1232356");
		cmd.Parameters["Telematico"].Value = database.CheckNull(item.telematico, "-1232356");
		cmd.Parameters["TipoVisita"].Value = database.CheckNull(item.tipovisita, "-1232356");
		// UID feeds only the WHERE clause here; if no row matches, nothing is written and the
		// Execute result decides the return value.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["NominativoMedPresc"].Value = database.CheckNull(item.nominativomedpresc, "-1232356");
		cmd.Parameters["RuoloMedico"].Value = database.CheckNull(item.ruolomedico, "-1232356");
		cmd.Parameters["GiornataLavorata"].Value = database.CheckNull(item.giornatalavorata, "-1232356");
		cmd.Parameters["Trauma"].Value = database.CheckNull(item.trauma, "-1232356");
		cmd.Parameters["Agevolazione"].Value = database.CheckNull(item.agevolazione, "-1232356");
		cmd.Parameters["documenturi"].Value = database.CheckNull(item.documenturi, "-1232356");
        return database.Execute(ref cmd) != 0;
    }
    /// <summary>
    /// Maps one row into a new dati_CertINPS. Text columns go through ToString, so a NULL becomes
    /// an empty string. Value columns are set only when they are not DBNull, leaving the property
    /// default: 0, false, DateTime.MinValue (year 1) or Guid.Empty. Those defaults are what
    /// base_IsValid looks for, so a row with a NULL DataInizio reloads as an item for which
    /// base_IsValid returns false.
    /// </summary>
    private dati_CertINPS drToDataField(DataRow dr)
    {
        dati_CertINPS item = new dati_CertINPS();
		item.codice = dr["Codice"].ToString();
if (dr["Progr"] != DBNull.Value) { item.progr = Convert.ToInt32(dr["Progr"]); } 
		if (dr["DataPrognosi"] != DBNull.Value) { item.dataprognosi = Convert.ToDateTime(dr["DataPrognosi"]); } 
		if (dr["DataInizio"] != DBNull.Value) { item.datainizio = Convert.ToDateTime(dr["DataInizio"]); } 
		if (dr["DataRilascio"] != DBNull.Value) { item.datarilascio = Convert.ToDateTime(dr["DataRilascio"]); } 
		item.codicenosologico = dr["CodiceNosologico"].ToString();
if (dr["Turno"] != DBNull.Value) { item.turno = Convert.ToBoolean(dr["Turno"]); } 
		if (dr["Inizio"] != DBNull.Value) { item.inizio = Convert.ToBoolean(dr["Inizio"]); } 
		if (dr["Continuazione"] != DBNull.Value) { item.continuazione = Convert.ToBoolean(dr["Continuazione"]); } 
		if (dr["Ricaduta"] != DBNull.Value) { item.ricaduta = Convert.ToBoolean(dr["Ricaduta"]); } 
		item.diagnosi = dr["Diagnosi"].ToString();
		item.medpresc = dr["MedPresc"].ToString();
		item.icd9cm = dr["ICD9CM"].ToString();
		item.protocollosac = dr["protocolloSAC"].ToString();
if (dr["dataAccoglienza"] != DBNull.Value) { item.dataaccoglienza = Convert.ToDateTime(dr["dataAccoglienza"]); } 
		if (dr["Telematico"] != DBNull.Value) { item.telematico = Convert.ToBoolean(dr["Telematico"]); } 
		item.tipovisita = dr["TipoVisita"].ToString();
// The UID is read through its string form and Guid.Parse rather than by a direct cast.
if (dr["UID"] != DBNull.Value) { item.uid = Guid.Parse(dr["UID"].ToString()); } 
		item.nominativomedpresc = dr["NominativoMedPresc"].ToString();
if (dr["RuoloMedico"] != DBNull.Value) { item.ruolomedico = Convert.ToInt32(dr["RuoloMedico"]); } 
		if (dr["GiornataLavorata"] != DBNull.Value) { item.giornatalavorata = Convert.ToInt32(dr["GiornataLavorata"]); } 
		if (dr["Trauma"] != DBNull.Value) { item.trauma = Convert.ToInt32(dr["Trauma"]); } 
		if (dr["Agevolazione"] != DBNull.Value) { item.agevolazione = Convert.ToInt32(dr["Agevolazione"]); } 
		item.documenturi = dr["documenturi"].ToString();
        return item;
    }
    /// <summary>
    /// Returns false without touching the database when item.IsValid fails; otherwise it runs the
    /// lookup and then one write as two separate commands.
    /// </summary>
    protected bool base_Salva(dati_CertINPS item)
    {
        if (!item.IsValid())
            return false;
        // A uid that already has a stored row leads to modifica; an unknown uid, such as a newly
        // generated Guid, leads to inserisci.
        var ret = base_getItem(item.uid);
        if (ret == null)
        {
            return inserisci(item);
        }
        else
        {
            return modifica(item);
        }
    }
}
