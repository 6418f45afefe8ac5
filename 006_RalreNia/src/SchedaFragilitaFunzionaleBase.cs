/*
 * Reads and writes functional-fragility records in the SchedaFragilitaFunzionale table, where a
 * record is identified by its Anno and CF pair. Every query is a parameterized SqlCommand passed
 * to database.Execute or database.getDataTableFromCmd. drToDataField turns each returned row into
 * a dati_SchedaFragilitaFunzionale. base_Salva is the only path to the private inserisci and
 * modifica: it validates the item, checks for an existing row with base_getItem, then picks one of
 * the two. Lookup and deletion use Anno and CF, while base_getList filters on Codice instead.
 */
using System;
using System.Data;
using System.Collections.Generic;

/// <summary>
/// Subclasses get only the protected base_ methods, so any write goes through base_Salva and its
/// validity check.
/// </summary>
public abstract class SchedaFragilitaFunzionaleBase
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
		cmd = new System.Data.SqlClient.SqlCommand(@"delete from [SchedaFragilitaFunzionale] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
		cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);


		cmd.Parameters["Anno"].Value = anno;
		cmd.Parameters["CF"].Value = cf;





		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Returns the record for the year and CF pair, or null when no row matches. If several rows
	/// match, only the first one is mapped. base_Salva uses the null result to choose an insert
	/// over an update.
	/// </summary>
	protected dati_SchedaFragilitaFunzionale base_getItem(Int32 anno,
			String cf)
	{
		System.Data.SqlClient.SqlCommand cmd;
		cmd = new System.Data.SqlClient.SqlCommand(@"select * from [SchedaFragilitaFunzionale] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
		cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);


		cmd.Parameters["Anno"].Value = anno;
		cmd.Parameters["CF"].Value = cf;




		System.Data.DataTable dt;
		dt = database.getDataTableFromCmd(ref cmd);
		dati_SchedaFragilitaFunzionale result = null;
		if (dt.Rows.Count > 0)  
		{
			result = drToDataField(dt.Rows[0]);
		} //if 


		return result;
	}

	/// <summary>
	/// Lists every record, or only those whose Codice equals the argument. An Int32 never renders
	/// as an empty string, so the first test always passes and only -1 skips the filter. For
	/// example, codice 5 adds the AND clause, while -1 returns the whole table.
	/// </summary>
	protected List<dati_SchedaFragilitaFunzionale> base_getList(int codice)
	{
		System.Data.SqlClient.SqlCommand cmd;
		cmd = new System.Data.SqlClient.SqlCommand(@"select * from [SchedaFragilitaFunzionale] 
				WHERE 1=1 ");
		if ((codice.ToString() != "") && (codice.ToString() != "-1"))
		{
		   cmd.CommandText += " AND [SchedaFragilitaFunzionale].Codice = @codice";
		   cmd.Parameters.Add("codice", System.Data.SqlDbType.Int, 4);
		   cmd.Parameters["codice"].Value = codice;
		}; //if 

		System.Data.DataTable dt;
		dt = database.getDataTableFromCmd(ref cmd);
		List<dati_SchedaFragilitaFunzionale> lista = new List<dati_SchedaFragilitaFunzionale>();
		// Each row is mapped on its own. A query with no rows gives an empty list, not null.
		foreach (System.Data.DataRow dr in dt.Rows)  
		{
			lista.Add(drToDataField(dr));
		} //foreach-dr


		return lista;
	}


	/// <summary>
	/// Inserts a new row with the key pair and all seven scored fields. TIME_UPDATE and TIME_SINC
	/// both take the server clock through GETDATE(), and USER_UPDATE comes from
	/// Global.CodiceMedicoLogin rather than from the item. It is reached only from base_Salva,
	/// after base_getItem found no row for the pair.
	/// </summary>
	private Boolean inserisci(dati_SchedaFragilitaFunzionale item)
	{
		System.Data.SqlClient.SqlCommand cmd;
		cmd = new System.Data.SqlClient.SqlCommand(@"insert into [SchedaFragilitaFunzionale] ([Codice], [Anno], [Alimentazione], [BagnoDoccia], [IgienePersonale], [Abbigliamento], [ContinenzaIntestinale], [ContinenzaUrinaria], [UtilizzoGabinetto], [TIME_UPDATE], [USER_UPDATE], [CF], [TIME_SINC])
				  VALUES (@Codice, @Anno, @Alimentazione, @BagnoDoccia, @IgienePersonale, @Abbigliamento, @ContinenzaIntestinale, @ContinenzaUrinaria, @UtilizzoGabinetto, GETDATE(), @USER_UPDATE, @CF, GETDATE())");
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Alimentazione", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("BagnoDoccia", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("IgienePersonale", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Abbigliamento", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ContinenzaIntestinale", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ContinenzaUrinaria", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("UtilizzoGabinetto", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);
		cmd.Parameters["Codice"].Value = (database.CheckNull(item.codice, "-1232356"));
		cmd.Parameters["Anno"].Value = (database.CheckNull(item.anno, "-1232356"));
		cmd.Parameters["Alimentazione"].Value = (database.CheckNull(item.alimentazione, "-1232356"));
		cmd.Parameters["BagnoDoccia"].Value = (database.CheckNull(item.bagnodoccia, "-1232356"));
		cmd.Parameters["IgienePersonale"].Value = (database.CheckNull(item.igienepersonale, "-1232356"));
		cmd.Parameters["Abbigliamento"].Value = (database.CheckNull(item.abbigliamento, "-1232356"));
		cmd.Parameters["ContinenzaIntestinale"].Value = (database.CheckNull(item.continenzaintestinale, "-1232356"));
		cmd.Parameters["ContinenzaUrinaria"].Value = (database.CheckNull(item.continenzaurinaria, "-1232356"));
		cmd.Parameters["UtilizzoGabinetto"].Value = (database.CheckNull(item.utilizzogabinetto, "-1232356"));
		cmd.Parameters["USER_UPDATE"].Value = (Global.CodiceMedicoLogin);
		cmd.Parameters["CF"].Value = (database.CheckNull(item.cf, "-1232356"));
		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Updates the row found by Anno and CF. Those two values appear only in the WHERE clause, so
	/// an update can change Codice and the scores but never moves a record to another year or CF.
	/// Both timestamps are refreshed, and USER_UPDATE is replaced with the current login.
	/// </summary>
	private Boolean modifica(dati_SchedaFragilitaFunzionale item)
	{
		System.Data.SqlClient.SqlCommand cmd;
		cmd = new System.Data.SqlClient.SqlCommand(@"update [SchedaFragilitaFunzionale] SET 
				[Codice] = @Codice, [Alimentazione] = @Alimentazione, [BagnoDoccia] = @BagnoDoccia, [IgienePersonale] = @IgienePersonale, [Abbigliamento] = @Abbigliamento, [ContinenzaIntestinale] = @ContinenzaIntestinale, [ContinenzaUrinaria] = @ContinenzaUrinaria, [UtilizzoGabinetto] = @UtilizzoGabinetto, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Anno] = @Anno AND [CF] = @CF");
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Anno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Alimentazione", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("BagnoDoccia", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("IgienePersonale", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Abbigliamento", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ContinenzaIntestinale", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ContinenzaUrinaria", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("UtilizzoGabinetto", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CF", System.Data.SqlDbType.VarChar, 16);
		cmd.Parameters["Codice"].Value = (database.CheckNull(item.codice, "-1232356"));
		cmd.Parameters["Anno"].Value = (database.CheckNull(item.anno, "-1232356"));
		cmd.Parameters["Alimentazione"].Value = (database.CheckNull(item.alimentazione, "-1232356"));
		cmd.Parameters["BagnoDoccia"].Value = (database.CheckNull(item.bagnodoccia, "-1232356"));
		cmd.Parameters["IgienePersonale"].Value = (database.CheckNull(item.igienepersonale, "-1232356"));
		cmd.Parameters["Abbigliamento"].Value = (database.CheckNull(item.abbigliamento, "-1232356"));
		cmd.Parameters["ContinenzaIntestinale"].Value = (database.CheckNull(item.continenzaintestinale, "-1232356"));
		cmd.Parameters["ContinenzaUrinaria"].Value = (database.CheckNull(item.continenzaurinaria, "-1232356"));
		cmd.Parameters["UtilizzoGabinetto"].Value = (database.CheckNull(item.utilizzogabinetto, "-1232356"));
		cmd.Parameters["USER_UPDATE"].Value = (Global.CodiceMedicoLogin);
		cmd.Parameters["CF"].Value = (database.CheckNull(item.cf, "-1232356"));
		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Builds an item from a result row. A DBNull column is skipped, which leaves that property at
	/// its Int32 default of 0, so a stored null and a stored 0 read back the same. A null CF
	/// becomes an empty string through DBNull.ToString. A row with a null Codice or Anno therefore
	/// reads back with 0 there, and base_IsValid rejects that item if it is saved again.
	/// </summary>
	private dati_SchedaFragilitaFunzionale drToDataField(System.Data.DataRow dr)
	{
		dati_SchedaFragilitaFunzionale item = new dati_SchedaFragilitaFunzionale();
		if (dr["Codice"] != System.DBNull.Value)
		{
			item.codice = Convert.ToInt32(dr["Codice"]);
		}
		if (dr["Anno"] != System.DBNull.Value)
		{
			item.anno = Convert.ToInt32(dr["Anno"]);
		}
		if (dr["Alimentazione"] != System.DBNull.Value)
		{
			item.alimentazione = Convert.ToInt32(dr["Alimentazione"]);
		}
		if (dr["BagnoDoccia"] != System.DBNull.Value)
		{
			item.bagnodoccia = Convert.ToInt32(dr["BagnoDoccia"]);
		}
		if (dr["IgienePersonale"] != System.DBNull.Value)
		{
			item.igienepersonale = Convert.ToInt32(dr["IgienePersonale"]);
		}
		if (dr["Abbigliamento"] != System.DBNull.Value)
		{
			item.abbigliamento = Convert.ToInt32(dr["Abbigliamento"]);
		}
		if (dr["ContinenzaIntestinale"] != System.DBNull.Value)
		{
			item.continenzaintestinale = Convert.ToInt32(dr["ContinenzaIntestinale"]);
		}
		if (dr["ContinenzaUrinaria"] != System.DBNull.Value)
		{
			item.continenzaurinaria = Convert.ToInt32(dr["ContinenzaUrinaria"]);
		}
		if (dr["UtilizzoGabinetto"] != System.DBNull.Value)
		{
			item.utilizzogabinetto = Convert.ToInt32(dr["UtilizzoGabinetto"]);
		}
		item.cf = dr["CF"].ToString();
		return item;
	}

	/// <summary>
	/// Saves an item as an insert or an update. An item that fails IsValid returns false with no
	/// database call. Otherwise the lookup on Anno and CF decides: an existing row for the pair
	/// goes to modifica, and a new pair goes to inserisci. The lookup and the write run as two
	/// separate commands.
	/// </summary>
	protected Boolean base_Salva(dati_SchedaFragilitaFunzionale item)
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
} //SchedaFragilitaFunzionaleBase 
