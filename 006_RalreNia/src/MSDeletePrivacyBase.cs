/*
 * Stores and looks up MSDeletePrivacy rows identified by a Codice and a Data timestamp, using
 * parameterised SqlCommands run through the database helper. base_Salva validates the item, asks
 * base_getItem whether the Codice and Data pair exists, then calls inserisci or modifica.
 * base_getList returns every row or, given a code, only that code's rows, each built by
 * drToDataField. Writes take USER_UPDATE from Global.CodiceMedicoLogin and set both timestamps
 * with GETDATE().
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class MSDeletePrivacyBase {
	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	protected bool base_elimina(string codice, DateTime data) {

		SqlCommand q = new SqlCommand(@"delete from [MSDeletePrivacy] 
				WHERE [Codice] = @Codice AND [Data] = @Data");
		// Data is matched by exact equality, so the DateTime passed in must carry the same time
		// part as the stored value; a date-only value finds nothing when the row holds a time.
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("Data", SqlDbType.DateTime, 16);

		q.Parameters["Codice"].Value = codice;
		q.Parameters["Data"].Value = data;

		// The result is true only when database.Execute returns non-zero.
		return (database.Execute(ref q) != 0);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	protected dati_MSDeletePrivacy base_getItem(string codice, DateTime data) {

		SqlCommand q = new SqlCommand(@"select * from [MSDeletePrivacy] 
				WHERE [Codice] = @Codice AND [Data] = @Data");
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("Data", SqlDbType.DateTime, 16);

		q.Parameters["Codice"].Value = codice;
		q.Parameters["Data"].Value = data;

		DataTable dt = database.getDataTableFromCmd(ref q);
		dati_MSDeletePrivacy item = null;
		// Null means not found, and base_Salva uses that to pick inserisci.
		if (dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);

		}
		return item;
	}


	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	protected List<dati_MSDeletePrivacy> base_getList(string codice) {

		SqlCommand q = new SqlCommand(@"select * from [MSDeletePrivacy] 
				WHERE 1=1 ");

		// Null, "" and "-1" mean no filter. Otherwise Codice must equal codice.
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1") {
			q.CommandText += " AND [MSDeletePrivacy].Codice = @codice";
			q.Parameters.Add("codice", SqlDbType.VarChar, 16);
			q.Parameters["codice"].Value = codice;
		}

		DataTable dt = database.getDataTableFromCmd(ref q);
		List<dati_MSDeletePrivacy> l = new List<dati_MSDeletePrivacy>();
		foreach (DataRow dr in dt.Rows) {
			l.Add(drToDataField(dr));
		}
		return l;
	}

	bool inserisci(dati_MSDeletePrivacy item) {

		SqlCommand q = new SqlCommand(@"insert into [MSDeletePrivacy] ([Codice], [Data], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @Data, GETDATE(), @USER_UPDATE, GETDATE())");
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("Data", SqlDbType.DateTime, 16);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		q.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return (database.Execute(ref q) != 0);
	}
	bool modifica(dati_MSDeletePrivacy item) {

		// No column besides the key is updated, so modifica only refreshes the audit columns of an
		// existing pair.
		SqlCommand q = new SqlCommand(@"update [MSDeletePrivacy] SET 
				TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Data] = @Data");
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("Data", SqlDbType.DateTime, 16);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		q.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return (database.Execute(ref q) != 0);
	}

	dati_MSDeletePrivacy drToDataField(DataRow dr) {

		dati_MSDeletePrivacy item = new dati_MSDeletePrivacy();
		item.codice = dr["Codice"].ToString();
		// When Data is NULL the item keeps default(DateTime), year 1, which base_IsValid rejects,
		// so such a row cannot be saved back.
		if (dr["Data"] != DBNull.Value) {
			item.data = Convert.ToDateTime(dr["Data"]);
		}
		return item;
	}

	protected bool base_Salva(dati_MSDeletePrivacy item) {
		if (!item.IsValid()) {
			return false;
		}

		if (base_getItem(item.codice, item.data) == null) {
			return this.inserisci(item);
		}
		else {
			return this.modifica(item);
		}
	}

}
