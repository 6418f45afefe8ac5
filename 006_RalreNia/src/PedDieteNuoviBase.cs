/*
 * Reads, writes and deletes rows of the PedDieteNuovi table keyed by UID, and each method builds
 * its own parameterized SqlCommand and passes it to database. Rows come back through drToDataField
 * as dati_PedDieteNuovi objects. base_Salva ties the methods together: it checks IsValid, looks
 * the UID up with base_getItem, then calls inserisci when no row is found or modifica when one is.
 * On both writes the server's GETDATE() fills TIME_UPDATE and TIME_SINC, and
 * Global.CodiceMedicoLogin fills USER_UPDATE, never the item.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class PedDieteNuoviBase
{
	/// <summary>
	/// Returns true only when database.Execute returns a nonzero value for the delete.
	/// </summary>
	protected bool base_elimina(Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [PedDieteNuovi] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Maps only the first row found for the UID and returns null when there is none; base_Salva
	/// relies on that null to choose between insert and update.
	/// </summary>
	protected dati_PedDieteNuovi base_getItem(Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PedDieteNuovi] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_PedDieteNuovi item = null;
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}
	/// <summary>
	/// The WHERE 1=1 base lets the optional Codice filter be appended with a plain AND. A codice of
	/// null, "" or "-1" adds no filter and lists every row. The query has no ORDER BY, so the rows
	/// come in whatever order the server returns them.
	/// </summary>
	protected List<dati_PedDieteNuovi> base_getList(string codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PedDieteNuovi] 
				WHERE 1=1 ");
		if (!(codice == null || codice.ToString() == "" || codice.ToString() == "-1"))
		{
			// This is an exact match, so codice "12" does not return rows whose Codice is "312" or
			// "1205". The parameter is sized 16, so a longer search value is cut to 16 characters
			// when sent.
			cmd.CommandText += " AND [PedDieteNuovi].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_PedDieteNuovi> list = new List<dati_PedDieteNuovi>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
		return list;
	}
	/// <summary>
	/// Inserts a new row holding every item field, each passed through database.CheckNull with the
	/// same second argument; base_Salva calls this only after finding no row with this UID.
	/// </summary>
	private bool inserisci(dati_PedDieteNuovi item)
	{
		SqlCommand cmd = new SqlCommand(@"insert into [PedDieteNuovi] ([UID], [Codice], [Data], [Dieta], [Testo], [Cancellato], [DataCanc], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @Data, @Dieta, @Testo, @Cancellato, @DataCanc, GETDATE(), @USER_UPDATE, GETDATE())");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Dieta", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Testo", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("Cancellato", SqlDbType.Bit, 2);
		cmd.Parameters.Add("DataCanc", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data,"-1232356");
		cmd.Parameters["Dieta"].Value = database.CheckNull(item.dieta,"-1232356");
		cmd.Parameters["Testo"].Value = database.CheckNull(item.testo,"-1232356");
		cmd.Parameters["Cancellato"].Value = database.CheckNull(item.cancellato,"-1232356");
		cmd.Parameters["DataCanc"].Value = database.CheckNull(item.datacanc,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Rewrites every column of the row with this UID, Codice included, so saving an item with a
	/// changed Codice moves the existing row rather than adding one. Only Data and DataCanc pass
	/// through database.CheckNull here; the other fields are assigned as they are.
	/// </summary>
	private bool modifica(dati_PedDieteNuovi item)
	{
		SqlCommand cmd = new SqlCommand(@"update [PedDieteNuovi] SET 
				[Codice] = @Codice, [Data] = @Data, [Dieta] = @Dieta, [Testo] = @Testo, [Cancellato] = @Cancellato, [DataCanc] = @DataCanc, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Dieta", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Testo", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("Cancellato", SqlDbType.Bit, 2);
		cmd.Parameters.Add("DataCanc", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters["UID"].Value = item.uid;
		cmd.Parameters["Codice"].Value = item.codice;
		cmd.Parameters["Data"].Value = database.CheckNull(item.data,"-1232356");
		cmd.Parameters["Dieta"].Value = item.dieta;
		cmd.Parameters["Testo"].Value = item.testo;
		cmd.Parameters["Cancellato"].Value = item.cancellato;
		cmd.Parameters["DataCanc"].Value = database.CheckNull(item.datacanc,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Builds an item from one row. A DBNull in UID, Data, Cancellato or DataCanc leaves the
	/// property at its default (Guid.Empty, DateTime.MinValue, false), while a DBNull in a text
	/// column becomes "" through ToString.
	/// </summary>
	private dati_PedDieteNuovi drToDataField(DataRow dr)
	{
		dati_PedDieteNuovi item = new dati_PedDieteNuovi();
		if (dr["UID"] != DBNull.Value)
		{
			item.uid = Guid.Parse(dr["UID"].ToString());
		}
		item.codice = dr["Codice"].ToString();
		if (dr["Data"] != DBNull.Value)
		{
			item.data = Convert.ToDateTime(dr["Data"]);
		}
		item.dieta = dr["Dieta"].ToString();
		item.testo = dr["Testo"].ToString();
		if (dr["Cancellato"] != DBNull.Value)
		{
			item.cancellato = Convert.ToBoolean(dr["Cancellato"]);
		}
		if (dr["DataCanc"] != DBNull.Value)
		{
			item.datacanc = Convert.ToDateTime(dr["DataCanc"]);
		}
		return item;
	}
	/// <summary>
	/// An item rejected by IsValid returns false before any command is sent. Otherwise a save costs
	/// one select plus one insert or update, and the result is that second command's outcome.
	/// </summary>
	protected bool base_Salva(dati_PedDieteNuovi item)
	{
		if (!item.IsValid())
		{
			return false;
		}
		if (base_getItem(item.uid) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
}
