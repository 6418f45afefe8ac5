/*
 * Reads, saves and deletes rows of the CockcroftGault table through the shared database helper,
 * each row keyed by its UID. base_Salva checks IsValid and then uses base_getItem to choose
 * between inserisci for an unknown UID and modifica for a known one. Every column other than UID
 * is handled as text: Valore, DataPeso, DataCreatinemia, Peso and Creatinemia are sent as varchar
 * and read back with ToString, so this code does no number or date parsing. GETDATE() fills
 * TIME_UPDATE and TIME_SINC, and Global.CodiceMedicoLogin fills USER_UPDATE.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Collections.Generic;
using KBCore.Interface;

public abstract class CockcroftGaultBase
{
	/// <summary>
	/// Deletes by UID and returns true only when database.Execute gives back a nonzero result.
	/// </summary>
	protected bool base_elimina(Guid uid)
	{
		string sSQL = @"delete from [CockcroftGault] 
				WHERE [UID] = @UID";
		var cmm = new SqlCommand(sSQL);
		cmm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmm.Parameters["UID"].Value = uid;
		return database.Execute(ref cmm) != 0;
	}

	/// <summary>
	/// Returns the first row with the UID as an object, or null when none exists; base_Salva uses
	/// that null to decide to insert.
	/// </summary>
	protected dati_CockcroftGault base_getItem(Guid uid)
	{
		string sSQL = @"select * from [CockcroftGault] 
				WHERE [UID] = @UID";
		var cmm = new SqlCommand(sSQL);
		cmm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmm.Parameters["UID"].Value = uid;
		var dt = database.getDataTableFromCmd(ref cmm);
		dati_CockcroftGault item = null;
		if (dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}

	protected List<dati_CockcroftGault> base_getList(string codice)
	{
		string sSQL = @"select * from [CockcroftGault] 
				WHERE 1=1 ";
		// A null, "" or "-1" codice returns all rows; any other value does an exact Codice
		// match. The test below must stay the same as this one, because @codice is in the SQL only
		// under it.
		if (codice != null && !codice.ToString().Equals("") && !codice.ToString().Equals("-1")) {
			sSQL += " AND [CockcroftGault].Codice = @codice";
		}
		var cmm = new SqlCommand(sSQL);
		if (codice != null && !codice.ToString().Equals("") && !codice.ToString().Equals("-1")) {
			cmm.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmm.Parameters["codice"].Value = codice;
		}
		var dt = database.getDataTableFromCmd(ref cmm);
		var retValue = new List<dati_CockcroftGault>();
		// An empty result gives an empty list, never null.
		foreach (DataRow dr in dt.Rows) {
			retValue.Add(drToDataField(dr));
		}
		return retValue;
	}

	/// <summary>
	/// Inserts a new row under the item's UID. The sizes cut longer text: DataPeso,
	/// DataCreatinemia, Peso and Creatinemia to 15 characters, Valore to 30, Legenda to 255 and
	/// USER_UPDATE to 6.
	/// </summary>
	private bool inserisci(dati_CockcroftGault item)
	{
		string sSQL = @"insert into [CockcroftGault] ([UID], [Codice], [Valore], [DataPeso], [DataCreatinemia], [Peso], [Creatinemia], [TIME_UPDATE], [USER_UPDATE], [Legenda], [TIME_SINC])
				  VALUES (@UID, @Codice, @Valore, @DataPeso, @DataCreatinemia, @Peso, @Creatinemia, GETDATE(), @USER_UPDATE, @Legenda, GETDATE())";
		var cmm = new SqlCommand(sSQL);
		cmm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmm.Parameters.Add("Valore", SqlDbType.VarChar, 30);
		cmm.Parameters.Add("DataPeso", SqlDbType.VarChar, 15);
		cmm.Parameters.Add("DataCreatinemia", SqlDbType.VarChar, 15);
		cmm.Parameters.Add("Peso", SqlDbType.VarChar, 15);
		cmm.Parameters.Add("Creatinemia", SqlDbType.VarChar, 15);
		cmm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmm.Parameters.Add("Legenda", SqlDbType.VarChar, 255);
		cmm.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmm.Parameters["Valore"].Value = database.CheckNull(item.valore, "-1232356");
		cmm.Parameters["DataPeso"].Value = database.CheckNull(item.datapeso, "-1232356");
		cmm.Parameters["DataCreatinemia"].Value = database.CheckNull(item.datacreatinemia, "-1232356");
		cmm.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmm.Parameters["Creatinemia"].Value = database.CheckNull(item.creatinemia, "-1232356");
		cmm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmm.Parameters["Legenda"].Value = database.CheckNull(item.legenda, "-1232356");
		return database.Execute(ref cmm) != 0;
	}


	/// <summary>
	/// Replaces every column except UID of the row matching item.uid, so empty properties overwrite
	/// stored text; unlike inserisci, the UID is passed straight in rather than through CheckNull.
	/// </summary>
	private bool modifica(dati_CockcroftGault item)
	{
		string sSQL = @"update [CockcroftGault] SET 
				[Codice] = @Codice, [Valore] = @Valore, [DataPeso] = @DataPeso, [DataCreatinemia] = @DataCreatinemia, [Peso] = @Peso, [Creatinemia] = @Creatinemia, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Legenda] = @Legenda, TIME_SINC = GETDATE()
				WHERE [UID] = @UID";
		var cmm = new SqlCommand(sSQL);
		cmm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmm.Parameters.Add("Valore", SqlDbType.VarChar, 30);
		cmm.Parameters.Add("DataPeso", SqlDbType.VarChar, 15);
		cmm.Parameters.Add("DataCreatinemia", SqlDbType.VarChar, 15);
		cmm.Parameters.Add("Peso", SqlDbType.VarChar, 15);
		cmm.Parameters.Add("Creatinemia", SqlDbType.VarChar, 15);
		cmm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmm.Parameters.Add("Legenda", SqlDbType.VarChar, 255);
		cmm.Parameters["UID"].Value = item.uid;
		cmm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmm.Parameters["Valore"].Value = database.CheckNull(item.valore, "-1232356");
		cmm.Parameters["DataPeso"].Value = database.CheckNull(item.datapeso, "-1232356");
		cmm.Parameters["DataCreatinemia"].Value = database.CheckNull(item.datacreatinemia, "-1232356");
		cmm.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmm.Parameters["Creatinemia"].Value = database.CheckNull(item.creatinemia, "-1232356");
		cmm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmm.Parameters["Legenda"].Value = database.CheckNull(item.legenda, "-1232356");
		return database.Execute(ref cmm) != 0;
	}

	/// <summary>
	/// Only UID is checked for NULL; every other column goes through ToString, so a NULL comes back
	/// as "" rather than null.
	/// </summary>
	private dati_CockcroftGault drToDataField(DataRow dr)
	{
		dati_CockcroftGault retValue = new dati_CockcroftGault();
		if (dr["UID"] != DBNull.Value) {
			retValue.uid = Guid.Parse(dr["UID"].ToString());
		}
		retValue.codice = dr["Codice"].ToString();
		retValue.valore = dr["Valore"].ToString();
		retValue.datapeso = dr["DataPeso"].ToString();
		retValue.datacreatinemia = dr["DataCreatinemia"].ToString();
		retValue.peso = dr["Peso"].ToString();
		retValue.creatinemia = dr["Creatinemia"].ToString();
		retValue.legenda = dr["Legenda"].ToString();
		return retValue;
	}

    /// <summary>
    /// Returns false without touching the table when IsValid fails; otherwise it inserts when the
    /// UID has no row and updates when it has one.
    /// </summary>
    protected bool base_Salva(dati_CockcroftGault item)
    {
        if (!item.IsValid()) return false;
        if (base_getItem(item.uid) == null) return inserisci(item);
        return modifica(item);
    }
}
