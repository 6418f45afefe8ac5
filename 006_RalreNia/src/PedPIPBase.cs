/*
 * Reads, writes and deletes PedPIP rows, which are identified by the pair ID and Codice rather
 * than by a single key. Each method builds a parameterized SqlCommand for database, and
 * drToDataField turns rows into dati_PedPIP objects. base_Salva runs IsValid, then base_getItem on
 * the pair, then inserisci or modifica. On every write the server's GETDATE() fills TIME_UPDATE
 * and TIME_SINC, and Global.CodiceMedicoLogin fills USER_UPDATE.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class PedPIPBase
{
	/// <summary>
	/// Both ID and Codice must match, so deleting ID 5 with Codice "A" leaves a row with ID 5 and
	/// Codice "B" in place. Returns true only when database.Execute returns nonzero.
	/// </summary>
	protected bool base_elimina(int id, string codice)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [PedPIP] 
				WHERE [ID] = @ID AND [Codice] = @Codice");
		cmd.Parameters.Add("ID", SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters["ID"].Value = id;
		cmd.Parameters["Codice"].Value = codice;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Uses the same ID and Codice pair as the key, and returns the first matching row mapped or
	/// null when none matches.
	/// </summary>
	protected dati_PedPIP base_getItem(int id, string codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PedPIP] 
				WHERE [ID] = @ID AND [Codice] = @Codice");
		cmd.Parameters.Add("ID", SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters["ID"].Value = id;
		cmd.Parameters["Codice"].Value = codice;
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_PedPIP item = null;
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}
	protected List<dati_PedPIP> base_getList(string codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PedPIP] 
				WHERE 1=1 ");
		// Null, "" and "-1" mean no filter and return the whole table. Any other value must equal
		// Codice.
		if (!(codice == null || codice.ToString() == "" || codice.ToString() == "-1"))
		{
			// Codice is sent as VarChar of size 16, so a longer search value is cut to 16
			// characters before the exact comparison.
			cmd.CommandText += " AND [PedPIP].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}
		// The query has no ORDER BY, so the list keeps whatever order the server returns.
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_PedPIP> list = new List<dati_PedPIP>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
		return list;
	}
	/// <summary>
	/// Inserts ID and Codice exactly as the item holds them; no ID is generated here, so the caller
	/// must supply it.
	/// </summary>
	private bool inserisci(dati_PedPIP item)
	{
		SqlCommand cmd = new SqlCommand(@"insert into [PedPIP] ([ID], [Codice], [Descrizione], [Data], [Prezzo], [Risultato], [TIME_UPDATE], [USER_UPDATE], [DescrizioneDiagnosi], [TIME_SINC])
				  VALUES (@ID, @Codice, @Descrizione, @Data, @Prezzo, @Risultato, GETDATE(), @USER_UPDATE, @DescrizioneDiagnosi, GETDATE())");
		cmd.Parameters.Add("ID", SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Prezzo", SqlDbType.Float, 8);
		cmd.Parameters.Add("Risultato", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("DescrizioneDiagnosi", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters["ID"].Value = database.CheckNull(item.id,"-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione,"-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data,"-1232356");
		cmd.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo,"-1232356");
		cmd.Parameters["Risultato"].Value = database.CheckNull(item.risultato,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["DescrizioneDiagnosi"].Value = database.CheckNull(item.descrizionediagnosi,"-1232356");
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Unlike the UID-keyed tables, this update leaves ID and Codice out of SET and uses them only
	/// in WHERE, so neither can be changed on an existing row through this method.
	/// </summary>
	private bool modifica(dati_PedPIP item)
	{
		SqlCommand cmd = new SqlCommand(@"update [PedPIP] SET 
				[Descrizione] = @Descrizione, [Data] = @Data, [Prezzo] = @Prezzo, [Risultato] = @Risultato, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [DescrizioneDiagnosi] = @DescrizioneDiagnosi, TIME_SINC = GETDATE()
				WHERE [ID] = @ID AND [Codice] = @Codice");
		cmd.Parameters.Add("ID", SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Prezzo", SqlDbType.Float, 8);
		cmd.Parameters.Add("Risultato", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("DescrizioneDiagnosi", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters["ID"].Value = database.CheckNull(item.id,"-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione,"-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data,"-1232356");
		cmd.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo,"-1232356");
		cmd.Parameters["Risultato"].Value = database.CheckNull(item.risultato,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["DescrizioneDiagnosi"].Value = database.CheckNull(item.descrizionediagnosi,"-1232356");
		return database.Execute(ref cmd) != 0;
	}
	private dati_PedPIP drToDataField(DataRow dr)
	{
		dati_PedPIP item = new dati_PedPIP();
		if (dr["ID"] != DBNull.Value)
		{
			item.id = Convert.ToInt32(dr["ID"]);
		}
		item.codice = dr["Codice"].ToString();
		item.descrizione = dr["Descrizione"].ToString();
		if (dr["Data"] != DBNull.Value)
		{
			item.data = Convert.ToDateTime(dr["Data"]);
		}
		if (dr["Prezzo"] != DBNull.Value)
		{
			item.prezzo = Convert.ToDouble(dr["Prezzo"]);
		}
		item.risultato = dr["Risultato"].ToString();
		item.descrizionediagnosi = dr["DescrizioneDiagnosi"].ToString();
		return item;
	}
	/// <summary>
	/// Example: after loading ID 7 with Codice "A" and editing only Prezzo, base_getItem finds the
	/// pair and modifica updates that row. If Codice is edited to "B" instead, no row matches (7,
	/// "B"), so inserisci adds a second row and (7, "A") stays as it was.
	/// </summary>
	protected bool base_Salva(dati_PedPIP item)
	{
		if (!item.IsValid())
		{
			return false;
		}
		if (base_getItem(item.id, item.codice) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
}
