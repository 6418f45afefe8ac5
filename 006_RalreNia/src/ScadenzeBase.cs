/*
 * Applies the same read/insert/update/delete pattern to the Scadenze table, keyed by the pair Pr
 * and MedPresc instead of a single id. base_Salva checks the item and looks the pair up with
 * base_getItem. It inserts when the pair is absent and otherwise updates DataScadenza. Every write
 * stamps the server time and the logged-in code.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

/// <summary>
/// Summary description for ScadenzeBase
/// </summary>
[System.ComponentModel.DesignerCategory("Code")]
public abstract class ScadenzeBase
{
	/// <summary>
	/// Both key columns must match, so the same Pr under a different MedPresc is left in place.
	/// </summary>
	protected bool base_elimina(int pr, string medpresc){
			SqlCommand sql = new SqlCommand(@"delete from [Scadenze] 
				WHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		sql.Parameters.Add("Pr", SqlDbType.Int, 4);
		sql.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		sql.Parameters["Pr"].Value = pr;
		sql.Parameters["MedPresc"].Value = medpresc;
		return (database.Execute(ref sql) != 0);
		}
	/// <summary>
	/// Returns null when the Pr/MedPresc pair has no row; otherwise only the first row is mapped.
	/// </summary>
	protected dati_Scadenze base_getItem(int pr, string medpresc)
	{
			SqlCommand sql = new SqlCommand(@"select * from [Scadenze] 
				WHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		sql.Parameters.Add("Pr", SqlDbType.Int, 4);
		sql.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		sql.Parameters["Pr"].Value = pr;
		sql.Parameters["MedPresc"].Value = medpresc;
		DataTable dt = database.getDataTableFromCmd(ref sql);
		dati_Scadenze dato = null;
			if (dt.Rows.Count > 0) {
				dato  = drToDataField(dt.Rows[0]);
			}
		return dato;
	}
	protected List<dati_Scadenze> base_getList()
	{
		SqlCommand sql = new SqlCommand(@"select * from [Scadenze] 
				WHERE 1=1 ");
		DataTable dt = database.getDataTableFromCmd(ref sql);
		List<dati_Scadenze> lista = new  List<dati_Scadenze>();
			foreach (DataRow dr in dt.Rows) {
				lista.Add( drToDataField(dr) );
			}
		return lista;
	}
	private bool inserisci(dati_Scadenze item)
	{
			SqlCommand sql = new SqlCommand(@"insert into [Scadenze] ([Pr], [MedPresc], [DataScadenza], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Pr, @MedPresc, @DataScadenza, GETDATE(), @USER_UPDATE, GETDATE())");
		sql.Parameters.Add("Pr", SqlDbType.Int, 4);
		sql.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		// SQL Server datetime starts in 1753, so an unset DateTime (year 1) goes in as NULL
		// through CheckNull.
		sql.Parameters.Add("DataScadenza", SqlDbType.DateTime, 16);
		sql.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		sql.Parameters["Pr"].Value =  database.CheckNull( item.pr, "-1232356");
		sql.Parameters["MedPresc"].Value =  database.CheckNull( item.medpresc, "-1232356");
		sql.Parameters["DataScadenza"].Value =  database.CheckNull( item.datascadenza, "-1232356");
		// USER_UPDATE is filled from the session login, not from the item.
		sql.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			if (database.Execute(ref sql) != 0) 
			{	
				return true;
			} else {
				return false;
			}
	}
	private bool modifica(dati_Scadenze item)
	{
			// Only DataScadenza and the audit columns change. Pr and MedPresc stay in the WHERE
			// clause, so moving an entry to another key takes a delete and an insert.
			SqlCommand sql = new SqlCommand(@"update [Scadenze] SET 
				[DataScadenza] = @DataScadenza, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		sql.Parameters.Add("Pr", SqlDbType.Int, 4);
		sql.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		sql.Parameters.Add("DataScadenza", SqlDbType.DateTime, 16);
		sql.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		sql.Parameters["Pr"].Value = database.CheckNull( item.pr, "-1232356");
		sql.Parameters["MedPresc"].Value = database.CheckNull( item.medpresc, "-1232356");
		sql.Parameters["DataScadenza"].Value = database.CheckNull( item.datascadenza, "-1232356");
		sql.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			if (database.Execute(ref sql) != 0) 
			{
				return true;
			} else {
				return false;
			}
	}
	private dati_Scadenze drToDataField(DataRow dr)
	{
			dati_Scadenze d = new dati_Scadenze();
		// A NULL Pr leaves pr at 0 and a NULL DataScadenza leaves DateTime.MinValue. A NULL
		// MedPresc becomes "". Such a row fails the checks in dati_ScadenzeBase.base_IsValid if
		// saved back.
		if (dr["Pr"] != DBNull.Value) d.pr = Convert.ToInt32(dr["Pr"]);
		d.medpresc = dr["MedPresc"].ToString();
		if (dr["DataScadenza"] != DBNull.Value) d.datascadenza = Convert.ToDateTime(dr["DataScadenza"]);
		return d;
	}

	protected bool base_Salva(dati_Scadenze item){
		if (!item.IsValid()) 
		{
				return false;
		}
		// The lookup uses both key fields, so an item with a new MedPresc for an existing Pr goes
		// to inserisci.
		if (base_getItem(item.pr, item.medpresc)==null) {
				return inserisci(item);
		} else {
				return modifica(item);
		}			
	}
}
