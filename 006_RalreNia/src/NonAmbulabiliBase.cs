/*
 * Persists NonAmbulabili rows, each identified by a Guid in the UID column, through parameterised
 * SQL run by the database helper. base_Salva checks that UID and Codice are set, asks base_getItem
 * whether the UID exists, then inserts or updates all other columns. base_getList reads all rows
 * or those of one Codice, and drToDataField rebuilds each row, parsing UID from its text form.
 * USER_UPDATE comes from Global.CodiceMedicoLogin, and TIME_UPDATE and TIME_SINC from GETDATE() on
 * each write.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class NonAmbulabiliBase {
	/// <summary>
	/// Cancella e ritorna True
	/// </summary>
	protected bool base_elimina(Guid uid) {

		// Delete and lookup use UID only; Codice plays no part in identity here.
		SqlCommand q = new SqlCommand(@"delete from [NonAmbulabili] 
				WHERE [UID] = @UID");
		q.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);

		q.Parameters["UID"].Value = uid;

		return (database.Execute(ref q) != 0);
	}

	/// <summary>
	/// ritorna un Item
	/// </summary>
	protected dati_NonAmbulabili base_getItem(Guid uid) {

		SqlCommand q = new SqlCommand(@"select * from [NonAmbulabili] 
				WHERE [UID] = @UID");
		q.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);

		q.Parameters["UID"].Value = uid;

		DataTable dt = database.getDataTableFromCmd(ref q);
		dati_NonAmbulabili item = null;
		// Null means the UID isn't stored, which makes base_Salva insert.
		if (dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);

		}
		return item;
	}


	/// <summary>
	/// ritorna una Lista di elementi
	/// </summary>
	protected List<dati_NonAmbulabili> base_getList(string codice) {

		// WHERE 1=1 lets the code filter be appended with AND.
		SqlCommand q = new SqlCommand(@"select * from [NonAmbulabili] 
				WHERE 1=1 ");

		// Null, "" and "-1" mean no filter. Otherwise Codice must equal codice.
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1") {
			q.CommandText += " AND [NonAmbulabili].Codice = @codice";
			q.Parameters.Add("codice", SqlDbType.VarChar, 16);
			q.Parameters["codice"].Value = codice;
		}

		DataTable dt = database.getDataTableFromCmd(ref q);
		List<dati_NonAmbulabili> l = new List<dati_NonAmbulabili>();
		foreach (DataRow dr in dt.Rows) {
			l.Add(drToDataField(dr));
		}
		return l;
	}

	bool inserisci(dati_NonAmbulabili item) {

		// The caller chooses the UID; base_IsValid refuses Guid.Empty, so a new item needs a fresh
		// Guid before base_Salva can insert it.
		SqlCommand q = new SqlCommand(@"insert into [NonAmbulabili] ([UID], [Codice], [DataInizio], [DataFine], [Protocollo], [TIME_UPDATE], [USER_UPDATE], [Tipo], [DiagCirc], [Accessi], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataInizio, @DataFine, @Protocollo, GETDATE(), @USER_UPDATE, @Tipo, @DiagCirc, @Accessi, GETDATE())");
		q.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("DataInizio", SqlDbType.DateTime, 16);
		q.Parameters.Add("DataFine", SqlDbType.DateTime, 16);
		q.Parameters.Add("Protocollo", SqlDbType.VarChar, 15);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters.Add("Tipo", SqlDbType.VarChar, 5);
		// DiagCirc is sized int.MaxValue, unlike the other text parameters, which have fixed
		// lengths.
		q.Parameters.Add("DiagCirc", SqlDbType.VarChar, int.MaxValue);
		q.Parameters.Add("Accessi", SqlDbType.VarChar, 20);
		q.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		q.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		q.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		q.Parameters["DataFine"].Value = database.CheckNull(item.datafine, "-1232356");
		q.Parameters["Protocollo"].Value = database.CheckNull(item.protocollo, "-1232356");
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		q.Parameters["Tipo"].Value = database.CheckNull(item.tipo, "-1232356");
		q.Parameters["DiagCirc"].Value = database.CheckNull(item.diagcirc, "-1232356");
		q.Parameters["Accessi"].Value = database.CheckNull(item.accessi, "-1232356");
		return (database.Execute(ref q) != 0);
	}
	bool modifica(dati_NonAmbulabili item) {

		// Codice may change here because only UID is in WHERE, so an update can move a row from
		// one code's list to another's.
		SqlCommand q = new SqlCommand(@"update [NonAmbulabili] SET 
				[Codice] = @Codice, [DataInizio] = @DataInizio, [DataFine] = @DataFine, [Protocollo] = @Protocollo, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Tipo] = @Tipo, [DiagCirc] = @DiagCirc, [Accessi] = @Accessi, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		q.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		q.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		q.Parameters.Add("DataInizio", SqlDbType.DateTime, 16);
		q.Parameters.Add("DataFine", SqlDbType.DateTime, 16);
		q.Parameters.Add("Protocollo", SqlDbType.VarChar, 15);
		q.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		q.Parameters.Add("Tipo", SqlDbType.VarChar, 5);
		q.Parameters.Add("DiagCirc", SqlDbType.VarChar, int.MaxValue);
		q.Parameters.Add("Accessi", SqlDbType.VarChar, 20);
		q.Parameters["UID"].Value = item.uid;
		q.Parameters["Codice"].Value = item.codice;
		q.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		q.Parameters["DataFine"].Value = database.CheckNull(item.datafine, "-1232356");
		q.Parameters["Protocollo"].Value = item.protocollo;
		q.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		q.Parameters["Tipo"].Value = item.tipo;
		q.Parameters["DiagCirc"].Value = item.diagcirc;
		q.Parameters["Accessi"].Value = item.accessi;
		return (database.Execute(ref q) != 0);
	}

	dati_NonAmbulabili drToDataField(DataRow dr) {

		dati_NonAmbulabili item = new dati_NonAmbulabili();
		// Parsing the column's text gives the same Guid back; a NULL UID leaves Guid.Empty, which
		// base_IsValid rejects.
		if (dr["UID"] != DBNull.Value) {
			item.uid = Guid.Parse(dr["UID"].ToString());
		}
		item.codice = dr["Codice"].ToString();
		// NULL dates stay at default(DateTime); base_IsValid doesn't check them, so such an item
		// still saves.
		if (dr["DataInizio"] != DBNull.Value) {
			item.datainizio = Convert.ToDateTime(dr["DataInizio"]);
		}
		if (dr["DataFine"] != DBNull.Value) {
			item.datafine = Convert.ToDateTime(dr["DataFine"]);
		}
		// NULL text columns become empty strings through DBNull's ToString.
		item.protocollo = dr["Protocollo"].ToString();
		item.tipo = dr["Tipo"].ToString();
		item.diagcirc = dr["DiagCirc"].ToString();
		item.accessi = dr["Accessi"].ToString();
		return item;
	}

	protected bool base_Salva(dati_NonAmbulabili item) {
		// An invalid item returns false without touching the database.
		if (!item.IsValid()) {
			return false;
		}

		if (base_getItem(item.uid) == null) {
			return this.inserisci(item);
		}
		else {
			return this.modifica(item);
		}
	}

}
