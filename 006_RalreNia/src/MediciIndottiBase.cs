/*
 * Handles MediciIndotti rows, each identified by the integer Pr alone, with parameterised SQL
 * through the database helper. base_Salva checks IsValid (Pr not 0), looks the Pr up with
 * base_getItem, and runs inserisci when it is absent or modifica otherwise. base_getList can
 * narrow by a substring of Codice, and drToDataField turns each returned row into a
 * dati_MediciIndotti. Writes stamp USER_UPDATE from Global.CodiceMedicoLogin and TIME_UPDATE and
 * TIME_SINC with GETDATE().
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class MediciIndottiBase {
	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	protected bool base_elimina(int pr) {

		SqlCommand q = new SqlCommand(@"delete from [MediciIndotti] 
				WHERE [Pr] = @Pr");
		q.Parameters.Add("Pr", SqlDbType.Int, 4);

		q.Parameters["Pr"].Value = pr;

		return (database.Execute(ref q) != 0);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	protected dati_MediciIndotti base_getItem(int pr) {

		SqlCommand q = new SqlCommand(@"select * from [MediciIndotti] 
				WHERE [Pr] = @Pr");
		q.Parameters.Add("Pr", SqlDbType.Int, 4);

		q.Parameters["Pr"].Value = pr;

		DataTable dt = database.getDataTableFromCmd(ref q);
		dati_MediciIndotti item = null;
		// Null when the Pr isn't stored.
		if (dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);

		}
		return item;
	}


	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	protected List<dati_MediciIndotti> base_getList(string codice) {

		// The base text ends in WHERE 1=1 so the optional clause below can be added with AND.
		SqlCommand q = new SqlCommand(@"select * from [MediciIndotti] 
				WHERE 1=1 ");

		// Null, "" and "-1" skip the filter and return every row.
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1") {
			// The % on both sides matches anywhere in Codice: "12" finds "12", "A123" and "9912";
			// a % or _ inside codice also acts as a wildcard.
			q.CommandText += " AND [MediciIndotti].Codice LIKE '%' + @codice + '%'";
			q.Parameters.Add("codice", SqlDbType.VarChar, 30);
			q.Parameters["codice"].Value = codice;
		}

		DataTable dt = database.getDataTableFromCmd(ref q);
		List<dati_MediciIndotti> l = new List<dati_MediciIndotti>();
		foreach (DataRow dr in dt.Rows) {
			l.Add(drToDataField(dr));
		}
		return l;
	}

	bool inserisci(dati_MediciIndotti item) {

		// Pr comes from the caller, not from the database, so the insert needs a Pr that
		// base_IsValid accepted and base_getItem didn't find.
		SqlCommand q = new SqlCommand(@"insert into [MediciIndotti] ([Pr], [Dottore], [Codice], [Struttura], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Pr, @Dottore, @Codice, @Struttura, @MedPresc, GETDATE(), @USER_UPDATE, GETDATE())");
		q.Parameters.Add("Pr", SqlDbType.Int, 4);
		q.Parameters.Add("Dottore", SqlDbType.VarChar, 80);
		q.Parameters.Add("Codice", SqlDbType.VarChar, 30);
		q.Parameters.Add("Struttura", SqlDbType.VarChar, 100);
		q.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		q.Parameters["Dottore"].Value = database.CheckNull(item.dottore, "-1232356");
		q.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		q.Parameters["Struttura"].Value = database.CheckNull(item.struttura, "-1232356");
		q.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return (database.Execute(ref q) != 0);
	}
	bool modifica(dati_MediciIndotti item) {

		// Every column except Pr is rewritten from the item, so fields left unset on it are
		// written too; Pr stays the identity.
		SqlCommand q = new SqlCommand(@"update [MediciIndotti] SET 
				[Dottore] = @Dottore, [Codice] = @Codice, [Struttura] = @Struttura, [MedPresc] = @MedPresc, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Pr] = @Pr");
		q.Parameters.Add("Pr", SqlDbType.Int, 4);
		q.Parameters.Add("Dottore", SqlDbType.VarChar, 80);
		q.Parameters.Add("Codice", SqlDbType.VarChar, 30);
		q.Parameters.Add("Struttura", SqlDbType.VarChar, 100);
		q.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		q.Parameters["Dottore"].Value = database.CheckNull(item.dottore, "-1232356");
		q.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		q.Parameters["Struttura"].Value = database.CheckNull(item.struttura, "-1232356");
		q.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return (database.Execute(ref q) != 0);
	}

	dati_MediciIndotti drToDataField(DataRow dr) {

		dati_MediciIndotti item = new dati_MediciIndotti();
		// A NULL Pr leaves 0, and NULL text columns become "" through DBNull's ToString.
		if (dr["Pr"] != DBNull.Value) {
			item.pr = Convert.ToInt32(dr["Pr"]);
		}
		item.dottore = dr["Dottore"].ToString();
		item.codice = dr["Codice"].ToString();
		item.struttura = dr["Struttura"].ToString();
		item.medpresc = dr["MedPresc"].ToString();
		return item;
	}

	protected bool base_Salva(dati_MediciIndotti item) {
		if (!item.IsValid()) {
			return false;
		}

		if (base_getItem(item.pr) == null) {
			return this.inserisci(item);
		}
		else {
			return this.modifica(item);
		}
	}

}
