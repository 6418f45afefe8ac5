/*
 * Reads, deletes and saves rows of the PAPTest table, keyed by the pair Codice and Pr, by building
 * parameterized SqlCommands and running them through database. Query results are turned into
 * dati_PAPTest objects by drToDataField. Saving goes through base_Salva, which checks the item,
 * looks it up by key and then calls the private insert or update. Subclasses reach all of this
 * through the protected base_ members.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

public abstract class PAPTestBase
{
	#region Delete

	/// <summary>
	/// Deletes the row matching both Codice and Pr, and reports success when Execute returns a
	/// non-zero result.
	/// </summary>
	protected bool base_elimina(string codice, int pr)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [PAPTest] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");

		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);

		cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["Pr"].Value = pr;

		return database.Execute(ref cmd) != 0;
	}

	#endregion

	#region Get

	/// <summary>
	/// Returns the first matching row as an item, or null when no row has this Codice and Pr.
	/// </summary>
	protected dati_PAPTest base_getItem(string codice, int pr)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PAPTest] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");

		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);

		cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["Pr"].Value = pr;

		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_PAPTest item = null;

		if(dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}

		return item;
	}

	/// <summary>
	/// When codice is null, empty or "-1", no filter is added and every row of the table is
	/// returned; otherwise only rows with that Codice come back.
	/// </summary>
	protected List<dati_PAPTest> base_getList(string codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PAPTest] 
				WHERE 1=1 ");

		if(codice != null &&
			codice.ToString() != "" &&
			codice.ToString() != "-1")
		{
			// Matches only the codice equal to the value.
			cmd.CommandText += " AND [PAPTest].Codice = @codice";

			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}

		DataTable dt = database.getDataTableFromCmd(ref cmd);

		List<dati_PAPTest> list = new List<dati_PAPTest>();

		foreach(DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}

		return list;
	}

	#endregion

	#region Update

	private bool inserisci(dati_PAPTest item)
	{
		// TIME_UPDATE and TIME_SINC take the server's GETDATE(), so the caller never supplies
		// them.
		SqlCommand cmd = new SqlCommand(@"insert into [PAPTest] ([Codice], [Pr], [Data], [Test], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @Pr, @Data, @Test, GETDATE(), @USER_UPDATE, GETDATE())");
		
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Test", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["Test"].Value = database.CheckNull(item.test, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

		return database.Execute(ref cmd) != 0;
	}

	private bool modifica(dati_PAPTest item)
	{
		// Codice and Pr only select the row in the WHERE clause, so an update never changes an
		// item's key.
		SqlCommand cmd = new SqlCommand(@"update [PAPTest] SET 
				[Data] = @Data, [Test] = @Test, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
		
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Test", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["Test"].Value = database.CheckNull(item.test, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}

	#endregion

	#region Convert in dati

	/// <summary>
	/// When Pr or Data is DBNull, the field keeps its default (0 or DateTime.MinValue). A null
	/// Codice or Test becomes an empty string through ToString().
	/// </summary>
	private dati_PAPTest drToDataField(DataRow dr)
	{
		dati_PAPTest item = new dati_PAPTest();

		item.codice = dr["Codice"].ToString();
		if(dr["Pr"] != DBNull.Value)
		{
			item.pr = Convert.ToInt32(dr["Pr"]);
		}
		if(dr["Data"] != DBNull.Value)
		{
			item.data = Convert.ToDateTime(dr["Data"]);
		}
		item.test = dr["Test"].ToString();

		return item;
	}

	#endregion

	protected bool base_Salva(dati_PAPTest item)
	{
		// An invalid item is rejected before any database call is made.
		if(!item.IsValid())
		{
			return false;
		}
		// The lookup by key decides between insert and update, so the existing row is found and
		// changed in place rather than added again.
		if(this.base_getItem(item.codice, item.pr) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}

}
