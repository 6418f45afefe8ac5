/*
 * Maps rows of the PermessiMediciGruppo table to dati_PermessiMediciGruppo objects and back. Each
 * row is identified by the pair CodiceMedico and CodiceMedicoGruppo. Subclasses use the protected
 * base_ methods. base_getItem and base_getList run a select through database.getDataTableFromCmd
 * and turn each row into an object with drToDataField. base_elimina deletes by key, and base_Salva
 * looks the key up first to choose between the private inserisci and modifica. Every write goes
 * through database.Execute, records Global.CodiceMedicoLogin in USER_UPDATE and lets the server
 * fill TIME_UPDATE and TIME_SINC with GETDATE().
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class PermessiMediciGruppoBase
{
	/// <summary>
	/// Deletes the row matching both key parts and returns true only when database.Execute gives a
	/// non-zero result.
	/// </summary>
	protected bool base_elimina(string codicemedico, string codicemedicogruppo)
	{
		SqlCommand cmd = new SqlCommand("delete from [PermessiMediciGruppo] \r\n\t\t\t\tWHERE [CodiceMedico] = @CodiceMedico AND [CodiceMedicoGruppo] = @CodiceMedicoGruppo");
		
		cmd.Parameters.Add("CodiceMedico", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CodiceMedicoGruppo", SqlDbType.VarChar, 6);
		
		cmd.Parameters["CodiceMedico"].Value = codicemedico;
		cmd.Parameters["CodiceMedicoGruppo"].Value = codicemedicogruppo;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Maps only the first returned row and returns null when nothing matches; base_Salva relies on
	/// that null to choose insert over update.
	/// </summary>
	protected dati_PermessiMediciGruppo base_getItem(string codicemedico, string codicemedicogruppo)
	{
		SqlCommand cmd = new SqlCommand("select * from [PermessiMediciGruppo] \r\n\t\t\t\tWHERE [CodiceMedico] = @CodiceMedico AND [CodiceMedicoGruppo] = @CodiceMedicoGruppo");
		cmd.Parameters.Add("CodiceMedico", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CodiceMedicoGruppo", SqlDbType.VarChar, 6);
		
		cmd.Parameters["CodiceMedico"].Value = codicemedico;
		cmd.Parameters["CodiceMedicoGruppo"].Value = codicemedicogruppo;
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_PermessiMediciGruppo data = null;
		if (dt.Rows.Count > 0)
		{
			data = drToDataField(dt.Rows[0]);
		}
		return data;
	}
	protected List<dati_PermessiMediciGruppo> base_getList()
	{
		// WHERE 1=1 matches every row, so the whole table is read; an empty table gives an empty
		// list, not null.
		SqlCommand cmd = new SqlCommand("select * from [PermessiMediciGruppo] \r\n\t\t\t\tWHERE 1=1 ");
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_PermessiMediciGruppo> dataList = new List<dati_PermessiMediciGruppo>();
		foreach (DataRow dr in dt.Rows)
		{
			dataList.Add(drToDataField(dr));
		}
		return dataList;
	}
	
	/// <summary>
	/// Reached only from base_Salva, after base_getItem found no row for this pair of codes.
	/// </summary>
	private bool inserisci(dati_PermessiMediciGruppo item)
	{
		SqlCommand cmd = new SqlCommand("insert into [PermessiMediciGruppo] ([CodiceMedico], [CodiceMedicoGruppo], [PermessiDati], [PermessiRicevuti], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])\r\n\t\t\t\t  VALUES (@CodiceMedico, @CodiceMedicoGruppo, @PermessiDati, @PermessiRicevuti, GETDATE(), @USER_UPDATE, GETDATE())");
		cmd.Parameters.Add("CodiceMedico", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CodiceMedicoGruppo", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("PermessiDati", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PermessiRicevuti", SqlDbType.Bit, 2);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters["CodiceMedico"].Value = database.CheckNull(item.codicemedico, "-1232356");
		cmd.Parameters["CodiceMedicoGruppo"].Value = database.CheckNull(item.codicemedicogruppo, "-1232356");
		cmd.Parameters["PermessiDati"].Value = database.CheckNull(item.permessidati, "-1232356");
		cmd.Parameters["PermessiRicevuti"].Value = database.CheckNull(item.permessiricevuti, "-1232356");
		// The writer recorded in USER_UPDATE comes from Global, not from any field of the item.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}
	
	
	private bool modifica(dati_PermessiMediciGruppo item)
	{
		// The key columns appear only in WHERE, so an update rewrites the two flags and audit
		// columns but can never move a row to another key.
		SqlCommand cmd = new SqlCommand("update [PermessiMediciGruppo] SET \r\n\t\t\t\t[PermessiDati] = @PermessiDati, [PermessiRicevuti] = @PermessiRicevuti, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()\r\n\t\t\t\tWHERE [CodiceMedico] = @CodiceMedico AND [CodiceMedicoGruppo] = @CodiceMedicoGruppo");
		cmd.Parameters.Add("CodiceMedico", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CodiceMedicoGruppo", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("PermessiDati", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PermessiRicevuti", SqlDbType.Bit, 2);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters["CodiceMedico"].Value = database.CheckNull(item.codicemedico, "-1232356");
		cmd.Parameters["CodiceMedicoGruppo"].Value = database.CheckNull(item.codicemedicogruppo, "-1232356");
		cmd.Parameters["PermessiDati"].Value = database.CheckNull(item.permessidati, "-1232356");
		cmd.Parameters["PermessiRicevuti"].Value = database.CheckNull(item.permessiricevuti, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		
		return database.Execute(ref cmd) != 0;
		
	}
	
	/// <summary>
	/// Text columns go through ToString, so a NULL becomes an empty string; a NULL bit column is
	/// skipped and leaves its flag at false.
	/// </summary>
	private dati_PermessiMediciGruppo drToDataField(DataRow dr)
	{
		dati_PermessiMediciGruppo recordDati = new dati_PermessiMediciGruppo();	
		
		recordDati.codicemedico = dr["CodiceMedico"].ToString();
		
		recordDati.codicemedicogruppo = dr["CodiceMedicoGruppo"].ToString();
		
		
		if (dr["PermessiDati"] != DBNull.Value)
		{
			recordDati.permessidati = Convert.ToBoolean(dr["PermessiDati"]);
		}
		
		if (dr["PermessiRicevuti"] != DBNull.Value)
		{
			recordDati.permessiricevuti = Convert.ToBoolean(dr["PermessiRicevuti"]);
		}
		
		return recordDati;
	}
		
	
	/// <summary>
	/// An item that fails IsValid returns false before any query runs. Otherwise the key lookup
	/// picks the path: a new pair of codes gets null and goes to inserisci, while an existing pair
	/// goes to modifica.
	/// </summary>
	protected bool base_Salva(dati_PermessiMediciGruppo item)
	{
		if(item.IsValid() == false) { return false; }
		
		if (base_getItem(item.codicemedico, item.codicemedicogruppo) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
	
}
