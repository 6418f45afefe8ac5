/*
 * Reads and writes MSDelete rows, keyed by the pair Tabella and CHIAVE, through the database
 * helper with parameterised SQL. base_Salva calls IsValid, then base_getItem to choose between the
 * private inserisci and modifica. Rows come back through drToDataField, which keeps only the two
 * key columns. Each write stamps USER_UPDATE from Global.CodiceMedicoLogin and TIME_UPDATE and
 * TIME_SINC with GETDATE().
 */
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class MSDeleteBase {
	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	protected bool base_elimina(string tabella, string chiave) {

		// The sizes 100 and 255 are repeated in every command on this table, so a column change
		// must touch each one.
		SqlCommand q = new SqlCommand(@"delete from [MSDelete] 
				WHERE [Tabella] = @Tabella AND [CHIAVE] = @CHIAVE");
		q.Parameters.Add("Tabella", SqlDbType.VarChar, 100);
		q.Parameters.Add("CHIAVE", SqlDbType.VarChar, 255);

		q.Parameters["Tabella"].Value = tabella;
		q.Parameters["CHIAVE"].Value = chiave;

		// The result is true only when database.Execute returns non-zero.
		return (database.Execute(ref q) != 0);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	protected dati_MSDelete base_getItem(string tabella, string chiave) {

		SqlCommand q = new SqlCommand(@"select * from [MSDelete] 
				WHERE [Tabella] = @Tabella AND [CHIAVE] = @CHIAVE");
		q.Parameters.Add("Tabella", SqlDbType.VarChar, 100);
		q.Parameters.Add("CHIAVE", SqlDbType.VarChar, 255);

		q.Parameters["Tabella"].Value = tabella;
		q.Parameters["CHIAVE"].Value = chiave;

		DataTable dt = database.getDataTableFromCmd(ref q);
		dati_MSDelete item = null;
		// No match yields null, which base_Salva reads as a reason to insert; with several matches
		// only the first row is used.
		if (dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);

		}
		return item;
	}


	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	protected List<dati_MSDelete> base_getList() {

		// There is no filter: every row is returned, and an empty result gives an empty list.
		SqlCommand q = new SqlCommand(@"select * from [MSDelete] 
				WHERE 1=1 ");

		DataTable dt = database.getDataTableFromCmd(ref q);
		List<dati_MSDelete> l = new List<dati_MSDelete>();
		foreach (DataRow dr in dt.Rows) {
			l.Add(drToDataField(dr));
		}
		return l;
	}

	bool inserisci(dati_MSDelete item) {

		SqlCommand q = new SqlCommand(@"insert into [MSDelete] ([Tabella], [CHIAVE], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Tabella, @CHIAVE, GETDATE(), @USER_UPDATE, GETDATE())");
		q.Parameters.Add("Tabella", SqlDbType.VarChar, 100);
		q.Parameters.Add("CHIAVE", SqlDbType.VarChar, 255);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters["Tabella"].Value = database.CheckNull(item.tabella, "-1232356");
		q.Parameters["CHIAVE"].Value = database.CheckNull(item.chiave, "-1232356");
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return (database.Execute(ref q) != 0);
	}
	bool modifica(dati_MSDelete item) {

		// Only the audit columns change, since the key pair is the whole identity, so saving an
		// existing pair just refreshes TIME_UPDATE, USER_UPDATE and TIME_SINC.
		SqlCommand q = new SqlCommand(@"update [MSDelete] SET 
				TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Tabella] = @Tabella AND [CHIAVE] = @CHIAVE");
		q.Parameters.Add("Tabella", SqlDbType.VarChar, 100);
		q.Parameters.Add("CHIAVE", SqlDbType.VarChar, 255);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters["Tabella"].Value = database.CheckNull(item.tabella, "-1232356");
		q.Parameters["CHIAVE"].Value = database.CheckNull(item.chiave, "-1232356");
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		return (database.Execute(ref q) != 0);
	}

	dati_MSDelete drToDataField(DataRow dr) {

		// A NULL column becomes an empty string, because DBNull's ToString gives "".
		return new dati_MSDelete() { tabella = dr["Tabella"].ToString(), chiave = dr["CHIAVE"].ToString() };
	}

	protected bool base_Salva(dati_MSDelete item) {
		if (!item.IsValid()) {
			return false;
		}

		if (base_getItem(item.tabella, item.chiave) == null) {
			return this.inserisci(item);
		}
		else {
			return this.modifica(item);
		}
	}

}
