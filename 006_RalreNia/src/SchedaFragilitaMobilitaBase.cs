/*
 * Reads and writes mobility-fragility records in the SchedaFragilitaMobilita table, keyed by the
 * Anno and CF pair. It follows the same pattern as the functional-fragility class: parameterized
 * SqlCommands run through database.Execute or database.getDataTableFromCmd, with rows mapped by
 * drToDataField. base_Salva validates an item and calls base_getItem to choose between the private
 * inserisci and modifica. base_getList filters on Codice rather than on the key pair.
 */
using System;
using System.Data;
using System.Collections.Generic;

public abstract class SchedaFragilitaMobilitaBase
{
	#region CRUD

	/// <summary>
	/// Deletes every row with this year and CF. The result is true when database.Execute returns a
	/// nonzero value.
	/// </summary>
	protected Boolean base_elimina(Int32 anno,
			String cf)
	{
		System.Data.SqlClient.SqlCommand cmd;
		cmd = new System.Data.SqlClient.SqlCommand(@"delete from [SchedaFragilitaMobilita] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
		cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);


		cmd.Parameters["Anno"].Value = anno;
		cmd.Parameters["CF"].Value = cf;





		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Returns the first row matching the year and CF as an item, or null when there is none. That
	/// null is what makes base_Salva insert instead of update.
	/// </summary>
	protected dati_SchedaFragilitaMobilita base_getItem(Int32 anno,
			String cf)
	{
		System.Data.SqlClient.SqlCommand cmd;
		cmd = new System.Data.SqlClient.SqlCommand(@"select * from [SchedaFragilitaMobilita] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
		cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);


		cmd.Parameters["Anno"].Value = anno;
		cmd.Parameters["CF"].Value = cf;




		System.Data.DataTable dt;
		dt = database.getDataTableFromCmd(ref cmd);
		dati_SchedaFragilitaMobilita result = null;
		if (dt.Rows.Count > 0)  
		{
			result = drToDataField(dt.Rows[0]);
		} //if 


		return result;
	}

	/// <summary>
	/// Returns all records when codice is -1, and otherwise only the rows whose Codice matches.
	/// Because an Int32 never renders as an empty string, -1 is the only value that skips the
	/// filter.
	/// </summary>
	protected List<dati_SchedaFragilitaMobilita> base_getList(int codice)
	{
		System.Data.SqlClient.SqlCommand cmd;
		cmd = new System.Data.SqlClient.SqlCommand(@"select * from [SchedaFragilitaMobilita] 
				WHERE 1=1 ");
		// WHERE 1=1 lets this clause be appended with a leading AND in either case.
		if ((codice.ToString() != "") && (codice.ToString() != "-1"))
		{
		   cmd.CommandText += " AND [SchedaFragilitaMobilita].Codice = @codice";
		   cmd.Parameters.Add("codice", System.Data.SqlDbType.Int, 4);
		   cmd.Parameters["codice"].Value = codice;
		}; //if 

		System.Data.DataTable dt;
		dt = database.getDataTableFromCmd(ref cmd);
		List<dati_SchedaFragilitaMobilita> lista = new List<dati_SchedaFragilitaMobilita>();
		foreach (System.Data.DataRow dr in dt.Rows)  
		{
			lista.Add(drToDataField(dr));
		} //foreach-dr


		return lista;
	}


	/// <summary>
	/// Inserts a row with the key pair and the four mobility scores. Both timestamps are set to
	/// GETDATE() on the server, and USER_UPDATE is taken from Global.CodiceMedicoLogin, not from
	/// the item.
	/// </summary>
	private Boolean inserisci(dati_SchedaFragilitaMobilita item)
	{
		System.Data.SqlClient.SqlCommand cmd;
		cmd = new System.Data.SqlClient.SqlCommand(@"insert into [SchedaFragilitaMobilita] ([Codice], [Anno], [Trasferimento], [Deambulazione], [Carrozzina], [Scale], [TIME_UPDATE], [USER_UPDATE], [CF], [TIME_SINC])
				  VALUES (@Codice, @Anno, @Trasferimento, @Deambulazione, @Carrozzina, @Scale, GETDATE(), @USER_UPDATE, @CF, GETDATE())");
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Trasferimento", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Deambulazione", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Carrozzina", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Scale", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);
		cmd.Parameters["Codice"].Value = (database.CheckNull(item.codice, "-1232356"));
		cmd.Parameters["Anno"].Value = (database.CheckNull(item.anno, "-1232356"));
		cmd.Parameters["Trasferimento"].Value = (database.CheckNull(item.trasferimento, "-1232356"));
		cmd.Parameters["Deambulazione"].Value = (database.CheckNull(item.deambulazione, "-1232356"));
		cmd.Parameters["Carrozzina"].Value = (database.CheckNull(item.carrozzina, "-1232356"));
		cmd.Parameters["Scale"].Value = (database.CheckNull(item.scale, "-1232356"));
		cmd.Parameters["USER_UPDATE"].Value = (Global.CodiceMedicoLogin);
		cmd.Parameters["CF"].Value = (database.CheckNull(item.cf, "-1232356"));
		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Updates the scores and Codice of the row matching Anno and CF. Those two appear only in the
	/// WHERE clause, so they cannot change here. TIME_UPDATE and TIME_SINC are refreshed, and
	/// USER_UPDATE is set to the current login.
	/// </summary>
	private Boolean modifica(dati_SchedaFragilitaMobilita item)
	{
		System.Data.SqlClient.SqlCommand cmd;
		cmd = new System.Data.SqlClient.SqlCommand(@"update [SchedaFragilitaMobilita] SET 
				[Codice] = @Codice, [Trasferimento] = @Trasferimento, [Deambulazione] = @Deambulazione, [Carrozzina] = @Carrozzina, [Scale] = @Scale, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Anno] = @Anno AND [CF] = @CF");
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Trasferimento", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Deambulazione", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Carrozzina", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Scale", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);
		cmd.Parameters["Codice"].Value = (database.CheckNull(item.codice, "-1232356"));
		cmd.Parameters["Anno"].Value = (database.CheckNull(item.anno, "-1232356"));
		cmd.Parameters["Trasferimento"].Value = (database.CheckNull(item.trasferimento, "-1232356"));
		cmd.Parameters["Deambulazione"].Value = (database.CheckNull(item.deambulazione, "-1232356"));
		cmd.Parameters["Carrozzina"].Value = (database.CheckNull(item.carrozzina, "-1232356"));
		cmd.Parameters["Scale"].Value = (database.CheckNull(item.scale, "-1232356"));
		cmd.Parameters["USER_UPDATE"].Value = (Global.CodiceMedicoLogin);
		cmd.Parameters["CF"].Value = (database.CheckNull(item.cf, "-1232356"));
		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Maps a row to an item. A DBNull column leaves its property at 0, so a null Trasferimento and
	/// a stored 0 look the same to callers. A null CF becomes an empty string, which base_IsValid
	/// rejects.
	/// </summary>
	private dati_SchedaFragilitaMobilita drToDataField(System.Data.DataRow dr)
	{
		dati_SchedaFragilitaMobilita item = new dati_SchedaFragilitaMobilita();
		if (dr["Codice"] != System.DBNull.Value)
		{
			item.codice = Convert.ToInt32(dr["Codice"]);
		}
		if (dr["Anno"] != System.DBNull.Value)
		{
			item.anno = Convert.ToInt32(dr["Anno"]);
		}
		if (dr["Trasferimento"] != System.DBNull.Value)
		{
			item.trasferimento = Convert.ToInt32(dr["Trasferimento"]);
		}
		if (dr["Deambulazione"] != System.DBNull.Value)
		{
			item.deambulazione = Convert.ToInt32(dr["Deambulazione"]);
		}
		if (dr["Carrozzina"] != System.DBNull.Value)
		{
			item.carrozzina = Convert.ToInt32(dr["Carrozzina"]);
		}
		if (dr["Scale"] != System.DBNull.Value)
		{
			item.scale = Convert.ToInt32(dr["Scale"]);
		}
		item.cf = dr["CF"].ToString();
		return item;
	}

	/// <summary>
	/// An item that fails IsValid returns false without touching the database. Otherwise an
	/// existing row for Anno and CF leads to modifica, and a missing row leads to inserisci.
	/// </summary>
	protected Boolean base_Salva(dati_SchedaFragilitaMobilita item)
	{
		if (!item.IsValid())
		{
			return false;
		}//if

		if (this.base_getItem(item.anno, item.cf)  == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}//if-else
	}



	#endregion
} //SchedaFragilitaMobilitaBase 
