/*
 * Maps rows of the Mammografia table, keyed by Codice plus the integer Pr, to dati_Mammografia
 * items and back. base_Salva checks IsValid, probes base_getItem with the same key, and inserts
 * when nothing is found or updates Data and Test otherwise. base_getList returns all rows or one
 * code's rows, each converted by drToDataField, and base_elimina removes a single key. Writes
 * record Global.CodiceMedicoLogin as USER_UPDATE and set TIME_UPDATE and TIME_SINC with GETDATE().
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class MammografiaBase {
	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	protected bool base_elimina(string codice, int pr) {

		// Both key columns must match, so a code with several Pr values loses just one row per
		// call.
		SqlCommand q = new SqlCommand(@"delete from [Mammografia] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("Pr", SqlDbType.Int, 4);

		q.Parameters["Codice"].Value = codice;
		q.Parameters["Pr"].Value = pr;

		return (database.Execute(ref q) != 0);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	protected dati_Mammografia base_getItem(string codice, int pr) {

		SqlCommand q = new SqlCommand(@"select * from [Mammografia] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("Pr", SqlDbType.Int, 4);

		q.Parameters["Codice"].Value = codice;
		q.Parameters["Pr"].Value = pr;

		DataTable dt = database.getDataTableFromCmd(ref q);
		dati_Mammografia item = null;
		// A missing key gives null; with a duplicate key only the first returned row becomes the
		// item.
		if (dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);

		}
		return item;
	}


	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	protected List<dati_Mammografia> base_getList(string codice) {

		// WHERE 1=1 lets the optional filter below start with AND.
		SqlCommand q = new SqlCommand(@"select * from [Mammografia] 
				WHERE 1=1 ");

		// Null, "" and "-1" all mean no filter and return every row. The match is exact, so
		// "12" finds only the code 12.
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1") {
			q.CommandText += " AND [Mammografia].Codice = @codice";
			q.Parameters.Add("codice", SqlDbType.VarChar, 16);
			q.Parameters["codice"].Value = codice;
		}

		DataTable dt = database.getDataTableFromCmd(ref q);
		List<dati_Mammografia> l = new List<dati_Mammografia>();
		foreach (DataRow dr in dt.Rows) {
			l.Add(drToDataField(dr));
		}
		return l;
	}

	bool inserisci(dati_Mammografia item) {

		SqlCommand q = new SqlCommand(@"insert into [Mammografia] ([Codice], [Pr], [Data], [Test], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @Pr, @Data, @Test, GETDATE(), @USER_UPDATE, GETDATE())");
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("Pr", SqlDbType.Int, 4);
		q.Parameters.Add("Data", SqlDbType.DateTime, 16);
		q.Parameters.Add("Test", SqlDbType.VarChar, 255);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		q.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		q.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		q.Parameters["Test"].Value = database.CheckNull(item.test, "-1232356");
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return (database.Execute(ref q) != 0);
	}
	bool modifica(dati_Mammografia item) {

		// Codice and Pr appear only in WHERE, so modifica can't change a row's key; Data and Test
		// are overwritten from the item.
		SqlCommand q = new SqlCommand(@"update [Mammografia] SET 
				[Data] = @Data, [Test] = @Test, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("Pr", SqlDbType.Int, 4);
		q.Parameters.Add("Data", SqlDbType.DateTime, 16);
		q.Parameters.Add("Test", SqlDbType.VarChar, 255);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		q.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		q.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		q.Parameters["Test"].Value = database.CheckNull(item.test, "-1232356");
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return (database.Execute(ref q) != 0);
	}

	dati_Mammografia drToDataField(DataRow dr) {

		dati_Mammografia item = new dati_Mammografia();
		item.codice = dr["Codice"].ToString();
		// A NULL Pr or Data leaves the property at its default, 0 or year 1, and a Pr of 0 then
		// fails base_IsValid.
		if (dr["Pr"] != DBNull.Value) {
			item.pr = Convert.ToInt32(dr["Pr"]);
		}
		if (dr["Data"] != DBNull.Value) {
			item.data = Convert.ToDateTime(dr["Data"]);
		}
		// A NULL Test becomes an empty string through DBNull's ToString.
		item.test = dr["Test"].ToString();
		return item;
	}

	protected bool base_Salva(dati_Mammografia item) {
		// An invalid item returns false before any query runs.
		if (!item.IsValid()) {
			return false;
		}

		if (base_getItem(item.codice, item.pr) == null) {
			return this.inserisci(item);
		}
		else {
			return this.modifica(item);
		}
	}

}
