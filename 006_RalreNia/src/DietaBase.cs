/*
 * Reads and writes the Dieta table, whose rows are keyed by a code together with a start date and
 * hold Dieta, Durata and Note text. base_Salva runs the validity check, probes for an existing row
 * with base_getItem and then calls inserisci or modifica. drToDataField maps rows for both the
 * single lookup and the list. Because the start date takes part in every keyed query, one code can
 * hold several rows with different start dates.
 */
using System;
using System.Linq;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class DietaBase
{
	/// <summary>
	/// DataInizio is matched exactly as a DateTime, so the time of day passed in must equal the
	/// stored value, not just the calendar day.
	/// </summary>
	protected bool base_elimina( string codice,  DateTime datainizio)
	{
		var cmd = new SqlCommand(@"delete from [Dieta] 
				WHERE [Codice] = @Codice AND [DataInizio] = @DataInizio");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16).Value = codice;
		cmd.Parameters.Add("DataInizio", SqlDbType.DateTime, 16).Value = datainizio;
		return database.Execute(ref cmd) != 0;
	}

	protected dati_Dieta base_getItem(string codice, DateTime datainizio)
	{
		var cmd = new SqlCommand(@"select * from [Dieta] 
				WHERE [Codice] = @Codice AND [DataInizio] = @DataInizio");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16).Value = codice;
		cmd.Parameters.Add("DataInizio", SqlDbType.DateTime, 16).Value = datainizio;

		var dt = database.getDataTableFromCmd(ref cmd);
		dati_Dieta item = null;
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}

	/// <summary>
	/// Uses the same filter as the questionnaire list: null, empty or "-1" returns every diet, and
	/// any other value matches the whole code.
	/// </summary>
	protected List<dati_Dieta> base_getList(string codice)
	{
		// The optional code filter is appended after WHERE 1=1 and bound as a parameter.
		var cmd = new SqlCommand(@"select * from [Dieta] 
				WHERE 1=1 ");
		
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            cmd.CommandText += " AND [Dieta].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16).Value = codice;
        }

		var dt = database.getDataTableFromCmd(ref cmd);
		var list = new List<dati_Dieta>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
		return list;
	}

	private bool inserisci(dati_Dieta item)
	{
		// Both TIME_UPDATE and TIME_SINC come from the server's GETDATE(), and USER_UPDATE from
		// Global.CodiceMedicoLogin rather than the item.
		var cmd = new SqlCommand(@"insert into [Dieta] ([Codice], [DataInizio], [Dieta], [Durata], [Note], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @DataInizio, @Dieta, @Durata, @Note, GETDATE(), @USER_UPDATE, GETDATE())");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16).Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters.Add("DataInizio", SqlDbType.DateTime, 16).Value = database.CheckNull(item.datainizio, "-1232356");
		cmd.Parameters.Add("Dieta", SqlDbType.VarChar, 50).Value = database.CheckNull(item.dieta, "-1232356");
		cmd.Parameters.Add("Durata", SqlDbType.VarChar, 30).Value = database.CheckNull(item.durata, "-1232356");
		cmd.Parameters.Add("Note", SqlDbType.VarChar, 50).Value = database.CheckNull(item.note, "-1232356");
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6).Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}

	private bool modifica(dati_Dieta item)
	{
		// Codice and DataInizio appear only in the WHERE clause, so changing an item's start date
		// and saving creates a second row instead of moving the first.
		var cmd = new SqlCommand(@"update [Dieta] SET 
				[Dieta] = @Dieta, [Durata] = @Durata, [Note] = @Note, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [DataInizio] = @DataInizio");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16).Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters.Add("DataInizio", SqlDbType.DateTime, 16).Value = database.CheckNull(item.datainizio, "-1232356");
		cmd.Parameters.Add("Dieta", SqlDbType.VarChar, 50).Value = database.CheckNull(item.dieta, "-1232356");
		cmd.Parameters.Add("Durata", SqlDbType.VarChar, 30).Value = database.CheckNull(item.durata, "-1232356");
		cmd.Parameters.Add("Note", SqlDbType.VarChar, 50).Value = database.CheckNull(item.note, "-1232356");
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6).Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}

	private dati_Dieta drToDataField(DataRow dr)
	{
		var item = new dati_Dieta();
        
		item.codice = dr["Codice"].ToString();
        // A NULL DataInizio leaves datainizio at the DateTime default in year 1, which the check
        // in dati_DietaBase treats as unset.
        if (dr["DataInizio"] != DBNull.Value)
        {
            item.datainizio = Convert.ToDateTime(dr["DataInizio"]);
        }
		item.dieta = dr["Dieta"].ToString();
		item.durata = dr["Durata"].ToString();
		item.note = dr["Note"].ToString();
		return item;
	}

	/// <summary>
	/// Returns false before any query when IsValid fails; the existence probe uses the same exact
	/// code and start-date match as modifica.
	/// </summary>
	protected bool base_Salva(dati_Dieta item)
	{
		if (!item.IsValid())
		{
			return false;
		}

		if (base_getItem(item.codice, item.datainizio) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
}
