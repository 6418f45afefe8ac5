/*
 * Converts between rows of the PiaTer table and dati_PiaTer objects, identifying each row by the
 * pair Pr and MedPresc. The protected base_ methods are the entry points. Reads go through
 * database.getDataTableFromCmd and drToDataField, while deletes and writes go through
 * database.Execute. base_Salva looks up the key first to choose between the private inserisci and
 * modifica. Writes store Global.CodiceMedicoLogin in USER_UPDATE and let the server set
 * TIME_UPDATE and TIME_SINC with GETDATE().
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class PiaTerBase
{
	/// <summary>
	/// Removes the rows for this Pr and MedPresc pair; the result is true only when
	/// database.Execute returns a non-zero value.
	/// </summary>
	protected bool base_elimina(int pr, string medpresc)
	{
		SqlCommand cmd = new SqlCommand("delete from [PiaTer] \r\n\t\t\t\tWHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		
		cmd.Parameters["Pr"].Value = pr;
		cmd.Parameters["MedPresc"].Value = medpresc;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Filters on the same two columns as base_elimina and maps only the first returned row; null
	/// means no match and is exactly what base_Salva tests.
	/// </summary>
	protected dati_PiaTer base_getItem(int pr, string medpresc)
	{
		SqlCommand cmd = new SqlCommand("select * from [PiaTer] \r\n\t\t\t\tWHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		
		cmd.Parameters["Pr"].Value = pr;
		cmd.Parameters["MedPresc"].Value = medpresc;
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_PiaTer data = null;
		if (dt.Rows.Count > 0)
		{
			data = drToDataField(dt.Rows[0]);
		}
		return data;
	}
	protected List<dati_PiaTer> base_getList()
	{
		// WHERE 1=1 places no filter, so every PiaTer row is mapped in the order the DataTable
		// holds them; no rows gives an empty list.
		SqlCommand cmd = new SqlCommand("select * from [PiaTer] \r\n\t\t\t\tWHERE 1=1 ");
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_PiaTer> dataList = new List<dati_PiaTer>();
		foreach (DataRow dr in dt.Rows)
		{
			dataList.Add(drToDataField(dr));
		}
		return dataList;
	}
	
	/// <summary>
	/// Binds all twelve item fields plus USER_UPDATE; only base_Salva calls it, when no row with
	/// this Pr and MedPresc exists yet.
	/// </summary>
	private bool inserisci(dati_PiaTer item)
	{
		SqlCommand cmd = new SqlCommand("insert into [PiaTer] ([Pr], [ID], [IDPat], [Data], [DataScadenza], [AutNum], [Ente], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [Esenzione], [Altre], [Reddito], [DataRevisione], [TIME_SINC])\r\n\t\t\t\t  VALUES (@Pr, @ID, @IDPat, @Data, @DataScadenza, @AutNum, @Ente, @MedPresc, GETDATE(), @USER_UPDATE, @Esenzione, @Altre, @Reddito, @DataRevisione, GETDATE())");
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("ID", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("IDPat", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataScadenza", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("AutNum", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ente", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Esenzione", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("Altre", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Reddito", SqlDbType.Bit, 2);
		cmd.Parameters.Add("DataRevisione", SqlDbType.DateTime, 16);
		// Each item value is passed to database.CheckNull with the same literal before binding.
		// USER_UPDATE is the exception and takes Global.CodiceMedicoLogin directly.
		cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		cmd.Parameters["ID"].Value = database.CheckNull(item.id, "-1232356");
		cmd.Parameters["IDPat"].Value = database.CheckNull(item.idpat, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["DataScadenza"].Value = database.CheckNull(item.datascadenza, "-1232356");
		cmd.Parameters["AutNum"].Value = database.CheckNull(item.autnum, "-1232356");
		cmd.Parameters["Ente"].Value = database.CheckNull(item.ente, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["Esenzione"].Value = database.CheckNull(item.esenzione, "-1232356");
		cmd.Parameters["Altre"].Value = database.CheckNull(item.altre, "-1232356");
		cmd.Parameters["Reddito"].Value = database.CheckNull(item.reddito, "-1232356");
		cmd.Parameters["DataRevisione"].Value = database.CheckNull(item.datarevisione, "-1232356");
		return database.Execute(ref cmd) != 0;
	}
	
	
	private bool modifica(dati_PiaTer item)
	{
		// Pr and MedPresc appear only in WHERE. An update therefore rewrites the other ten data
		// columns and the audit columns of an existing row, but it cannot change its key.
		SqlCommand cmd = new SqlCommand("update [PiaTer] SET \r\n\t\t\t\t[ID] = @ID, [IDPat] = @IDPat, [Data] = @Data, [DataScadenza] = @DataScadenza, [AutNum] = @AutNum, [Ente] = @Ente, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Esenzione] = @Esenzione, [Altre] = @Altre, [Reddito] = @Reddito, [DataRevisione] = @DataRevisione, TIME_SINC = GETDATE()\r\n\t\t\t\tWHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("ID", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("IDPat", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataScadenza", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("AutNum", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ente", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Esenzione", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("Altre", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Reddito", SqlDbType.Bit, 2);
		cmd.Parameters.Add("DataRevisione", SqlDbType.DateTime, 16);
		// Here the key, date and flag values are bound straight from the item, while the text
		// fields still pass through database.CheckNull.
		cmd.Parameters["Pr"].Value = item.pr;
		cmd.Parameters["ID"].Value = database.CheckNull(item.id, "-1232356");
		cmd.Parameters["IDPat"].Value = database.CheckNull(item.idpat, "-1232356");
		cmd.Parameters["Data"].Value = item.data;
		cmd.Parameters["DataScadenza"].Value = item.datascadenza;
		cmd.Parameters["AutNum"].Value = database.CheckNull(item.autnum, "-1232356");
		cmd.Parameters["Ente"].Value = database.CheckNull(item.ente, "-1232356");
		cmd.Parameters["MedPresc"].Value = item.medpresc;
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["Esenzione"].Value = database.CheckNull(item.esenzione, "-1232356");
		cmd.Parameters["Altre"].Value = item.altre;
		cmd.Parameters["Reddito"].Value = item.reddito;
		cmd.Parameters["DataRevisione"].Value = item.datarevisione;
		
		return database.Execute(ref cmd) != 0;
		
	}
	
	/// <summary>
	/// Text columns use ToString, so NULL becomes an empty string. Int, date and bit columns are
	/// assigned only when not NULL and otherwise keep their defaults. For example, a NULL
	/// DataRevisione leaves datarevisione at DateTime.MinValue, and a NULL Reddito leaves reddito
	/// false.
	/// </summary>
	private dati_PiaTer drToDataField(DataRow dr)
	{
		dati_PiaTer recordDati = new dati_PiaTer();	
		if (dr["Pr"] != DBNull.Value)
		{
			recordDati.pr = Convert.ToInt32(dr["Pr"]);
		}
		
		recordDati.id = dr["ID"].ToString();
		
		recordDati.idpat = dr["IDPat"].ToString();
		
		if (dr["Data"] != DBNull.Value)
		{
			recordDati.data = Convert.ToDateTime(dr["Data"]);
		}
		
		if (dr["DataScadenza"] != DBNull.Value)
		{
			recordDati.datascadenza = Convert.ToDateTime(dr["DataScadenza"]);
		}
		
		recordDati.autnum = dr["AutNum"].ToString();
		
		recordDati.ente = dr["Ente"].ToString();
		
		recordDati.medpresc = dr["MedPresc"].ToString();
		
		recordDati.esenzione = dr["Esenzione"].ToString();
		
		if (dr["Altre"] != DBNull.Value)
		{
			recordDati.altre = Convert.ToBoolean(dr["Altre"]);
		}
		
		if (dr["Reddito"] != DBNull.Value)
		{
			recordDati.reddito = Convert.ToBoolean(dr["Reddito"]);
		}
		
		if (dr["DataRevisione"] != DBNull.Value)
		{
			recordDati.datarevisione = Convert.ToDateTime(dr["DataRevisione"]);
		}
		
		return recordDati;
	}
		
	
	/// <summary>
	/// Returns false at once when item.IsValid() fails. Otherwise it inserts when base_getItem(pr,
	/// medpresc) finds nothing and updates when it finds a row. Saving the same Pr and MedPresc
	/// twice therefore gives one insert followed by one update.
	/// </summary>
	protected bool base_Salva(dati_PiaTer item)
	{
		if(item.IsValid() == false) { return false; }
		
		if (base_getItem(item.pr, item.medpresc) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
	
}
