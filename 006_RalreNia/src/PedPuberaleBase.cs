/*
 * Reads, writes and deletes PedPuberale rows keyed by UID. Each row holds Codice, seventeen
 * integer columns (GMA1 to GMA4, GMM1 to GMM4, PBA1 to PBA4, PBM1 to PBM4 and MENARCA) and a NOTE
 * text. Methods build parameterized SqlCommands for database, and drToDataField maps rows to
 * dati_PedPuberale objects. base_Salva checks IsValid, looks the UID up with base_getItem, then
 * calls inserisci or modifica. On both writes the server sets TIME_UPDATE and TIME_SINC with
 * GETDATE(), and USER_UPDATE comes from Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class PedPuberaleBase
{
	/// <summary>
	/// The UID is the only condition, so Codice is not checked. Returns true only when
	/// database.Execute returns nonzero.
	/// </summary>
	protected bool base_elimina(Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [PedPuberale] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Maps only the first row for the UID or returns null when none exists; base_Salva treats that
	/// null as the signal to insert.
	/// </summary>
	protected dati_PedPuberale base_getItem(Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PedPuberale] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_PedPuberale item = null;
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}
	/// <summary>
	/// Starting from WHERE 1=1 lets the Codice filter be added with AND. A codice of null, "" or
	/// "-1" adds nothing and every row is returned. Example: "-1" lists the whole table, while "AB"
	/// adds the filter with "AB" as its value.
	/// </summary>
	protected List<dati_PedPuberale> base_getList(string codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PedPuberale] 
				WHERE 1=1 ");
		if (!(codice == null || codice.ToString() == "" || codice.ToString() == "-1"))
		{
			// This is an exact match on Codice, so a short code does not list rows whose longer
			// codes contain it.
			cmd.CommandText += " AND [PedPuberale].Codice = @codice";
			// The size 16 caps what is sent, so a codice longer than 16 characters is cut to 16
			// before the comparison.
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}
		// No ORDER BY is given, so the list order is whatever the server returns.
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_PedPuberale> list = new List<dati_PedPuberale>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
		return list;
	}
	/// <summary>
	/// Inserts a row for an item whose UID base_Salva did not find. All 21 parameters are declared
	/// before any is filled, so a column added to the SQL text needs both an Add line here and a
	/// value line below.
	/// </summary>
	private bool inserisci(dati_PedPuberale item)
	{
		SqlCommand cmd = new SqlCommand(@"insert into [PedPuberale] ([UID], [Codice], [GMA1], [GMA2], [GMA3], [GMA4], [GMM1], [GMM2], [GMM3], [GMM4], [PBA1], [PBA2], [PBA3], [PBA4], [PBM1], [PBM2], [PBM3], [PBM4], [MENARCA], [NOTE], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @GMA1, @GMA2, @GMA3, @GMA4, @GMM1, @GMM2, @GMM3, @GMM4, @PBA1, @PBA2, @PBA3, @PBA4, @PBM1, @PBM2, @PBM3, @PBM4, @MENARCA, @NOTE, GETDATE(), @USER_UPDATE, GETDATE())");
		// Sizes limit only the VarChar parameters: Codice is capped at 16 characters and
		// USER_UPDATE at 6. For the fixed-size UniqueIdentifier and Int types the size argument
		// has no effect.
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("GMA1", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMA2", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMA3", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMA4", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMM1", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMM2", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMM3", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMM4", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBA1", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBA2", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBA3", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBA4", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBM1", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBM2", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBM3", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBM4", SqlDbType.Int, 4);
		cmd.Parameters.Add("MENARCA", SqlDbType.Int, 4);
		cmd.Parameters.Add("NOTE", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		// Here the values pass through database.CheckNull, as in modifica.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["GMA1"].Value = database.CheckNull(item.gma1,"-1232356");
		cmd.Parameters["GMA2"].Value = database.CheckNull(item.gma2,"-1232356");
		cmd.Parameters["GMA3"].Value = database.CheckNull(item.gma3,"-1232356");
		cmd.Parameters["GMA4"].Value = database.CheckNull(item.gma4,"-1232356");
		cmd.Parameters["GMM1"].Value = database.CheckNull(item.gmm1,"-1232356");
		cmd.Parameters["GMM2"].Value = database.CheckNull(item.gmm2,"-1232356");
		cmd.Parameters["GMM3"].Value = database.CheckNull(item.gmm3,"-1232356");
		cmd.Parameters["GMM4"].Value = database.CheckNull(item.gmm4,"-1232356");
		cmd.Parameters["PBA1"].Value = database.CheckNull(item.pba1,"-1232356");
		cmd.Parameters["PBA2"].Value = database.CheckNull(item.pba2,"-1232356");
		cmd.Parameters["PBA3"].Value = database.CheckNull(item.pba3,"-1232356");
		cmd.Parameters["PBA4"].Value = database.CheckNull(item.pba4,"-1232356");
		cmd.Parameters["PBM1"].Value = database.CheckNull(item.pbm1,"-1232356");
		cmd.Parameters["PBM2"].Value = database.CheckNull(item.pbm2,"-1232356");
		cmd.Parameters["PBM3"].Value = database.CheckNull(item.pbm3,"-1232356");
		cmd.Parameters["PBM4"].Value = database.CheckNull(item.pbm4,"-1232356");
		cmd.Parameters["MENARCA"].Value = database.CheckNull(item.menarca,"-1232356");
		cmd.Parameters["NOTE"].Value = database.CheckNull(item.note,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Rewrites every column of the row with this UID, Codice included, so saving an item with a
	/// changed Codice moves the existing row instead of creating a second one. The UID itself is
	/// only matched in WHERE and never changed.
	/// </summary>
	private bool modifica(dati_PedPuberale item)
	{
		// TIME_UPDATE and TIME_SINC come from GETDATE() in the statement, so they follow the
		// database server's clock rather than the client's.
		SqlCommand cmd = new SqlCommand(@"update [PedPuberale] SET 
				[Codice] = @Codice, [GMA1] = @GMA1, [GMA2] = @GMA2, [GMA3] = @GMA3, [GMA4] = @GMA4, [GMM1] = @GMM1, [GMM2] = @GMM2, [GMM3] = @GMM3, [GMM4] = @GMM4, [PBA1] = @PBA1, [PBA2] = @PBA2, [PBA3] = @PBA3, [PBA4] = @PBA4, [PBM1] = @PBM1, [PBM2] = @PBM2, [PBM3] = @PBM3, [PBM4] = @PBM4, [MENARCA] = @MENARCA, [NOTE] = @NOTE, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("GMA1", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMA2", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMA3", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMA4", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMM1", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMM2", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMM3", SqlDbType.Int, 4);
		cmd.Parameters.Add("GMM4", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBA1", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBA2", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBA3", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBA4", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBM1", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBM2", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBM3", SqlDbType.Int, 4);
		cmd.Parameters.Add("PBM4", SqlDbType.Int, 4);
		cmd.Parameters.Add("MENARCA", SqlDbType.Int, 4);
		cmd.Parameters.Add("NOTE", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["GMA1"].Value = database.CheckNull(item.gma1,"-1232356");
		cmd.Parameters["GMA2"].Value = database.CheckNull(item.gma2,"-1232356");
		cmd.Parameters["GMA3"].Value = database.CheckNull(item.gma3,"-1232356");
		cmd.Parameters["GMA4"].Value = database.CheckNull(item.gma4,"-1232356");
		cmd.Parameters["GMM1"].Value = database.CheckNull(item.gmm1,"-1232356");
		cmd.Parameters["GMM2"].Value = database.CheckNull(item.gmm2,"-1232356");
		cmd.Parameters["GMM3"].Value = database.CheckNull(item.gmm3,"-1232356");
		cmd.Parameters["GMM4"].Value = database.CheckNull(item.gmm4,"-1232356");
		cmd.Parameters["PBA1"].Value = database.CheckNull(item.pba1,"-1232356");
		cmd.Parameters["PBA2"].Value = database.CheckNull(item.pba2,"-1232356");
		cmd.Parameters["PBA3"].Value = database.CheckNull(item.pba3,"-1232356");
		cmd.Parameters["PBA4"].Value = database.CheckNull(item.pba4,"-1232356");
		cmd.Parameters["PBM1"].Value = database.CheckNull(item.pbm1,"-1232356");
		cmd.Parameters["PBM2"].Value = database.CheckNull(item.pbm2,"-1232356");
		cmd.Parameters["PBM3"].Value = database.CheckNull(item.pbm3,"-1232356");
		cmd.Parameters["PBM4"].Value = database.CheckNull(item.pbm4,"-1232356");
		cmd.Parameters["MENARCA"].Value = database.CheckNull(item.menarca,"-1232356");
		cmd.Parameters["NOTE"].Value = database.CheckNull(item.note,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Builds an item from one row. Each integer column is checked for DBNull first, because
	/// Convert.ToInt32 throws on DBNull. Example: a row with GMA1 NULL and GMA2 3 gives gma1 0 and
	/// gma2 3, so a NULL and a stored 0 read back the same.
	/// </summary>
	private dati_PedPuberale drToDataField(DataRow dr)
	{
		dati_PedPuberale item = new dati_PedPuberale();
		if (dr["UID"] != DBNull.Value)
		{
			// UID is read through its string form and parsed back with Guid.Parse, which yields
			// the same Guid value.
			item.uid = Guid.Parse(dr["UID"].ToString());
		}
		item.codice = dr["Codice"].ToString();
		if (dr["GMA1"] != DBNull.Value)
		{
			item.gma1 = Convert.ToInt32(dr["GMA1"]);
		}
		if (dr["GMA2"] != DBNull.Value)
		{
			item.gma2 = Convert.ToInt32(dr["GMA2"]);
		}
		if (dr["GMA3"] != DBNull.Value)
		{
			item.gma3 = Convert.ToInt32(dr["GMA3"]);
		}
		if (dr["GMA4"] != DBNull.Value)
		{
			item.gma4 = Convert.ToInt32(dr["GMA4"]);
		}
		if (dr["GMM1"] != DBNull.Value)
		{
			item.gmm1 = Convert.ToInt32(dr["GMM1"]);
		}
		if (dr["GMM2"] != DBNull.Value)
		{
			item.gmm2 = Convert.ToInt32(dr["GMM2"]);
		}
		if (dr["GMM3"] != DBNull.Value)
		{
			item.gmm3 = Convert.ToInt32(dr["GMM3"]);
		}
		if (dr["GMM4"] != DBNull.Value)
		{
			item.gmm4 = Convert.ToInt32(dr["GMM4"]);
		}
		if (dr["PBA1"] != DBNull.Value)
		{
			item.pba1 = Convert.ToInt32(dr["PBA1"]);
		}
		if (dr["PBA2"] != DBNull.Value)
		{
			item.pba2 = Convert.ToInt32(dr["PBA2"]);
		}
		if (dr["PBA3"] != DBNull.Value)
		{
			item.pba3 = Convert.ToInt32(dr["PBA3"]);
		}
		if (dr["PBA4"] != DBNull.Value)
		{
			item.pba4 = Convert.ToInt32(dr["PBA4"]);
		}
		if (dr["PBM1"] != DBNull.Value)
		{
			item.pbm1 = Convert.ToInt32(dr["PBM1"]);
		}
		if (dr["PBM2"] != DBNull.Value)
		{
			item.pbm2 = Convert.ToInt32(dr["PBM2"]);
		}
		if (dr["PBM3"] != DBNull.Value)
		{
			item.pbm3 = Convert.ToInt32(dr["PBM3"]);
		}
		if (dr["PBM4"] != DBNull.Value)
		{
			item.pbm4 = Convert.ToInt32(dr["PBM4"]);
		}
		if (dr["MENARCA"] != DBNull.Value)
		{
			item.menarca = Convert.ToInt32(dr["MENARCA"]);
		}
		// NOTE and Codice are not checked for DBNull: DBNull.ToString() gives "", so a NULL note
		// reads back as an empty string, never null.
		item.note = dr["NOTE"].ToString();
		return item;
	}
	/// <summary>
	/// An item rejected by IsValid returns false with no command sent; otherwise the UID lookup
	/// picks the command, and that command's result is returned. Example: a new item with a fresh
	/// UID finds no row and is inserted, and saving the same item again finds the row and updates
	/// it.
	/// </summary>
	protected bool base_Salva(dati_PedPuberale item)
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
