/*
 * Reads, saves and deletes rows of the CertINPSModC table, one row per dati_CertINPSModC object
 * keyed by its UID. Every method builds a parameterised SqlCommand and hands it to the shared
 * database helper, which either runs it or fills a DataTable from it. Reads pass through
 * drToDataField, which turns each row into an object. Writes go through base_Salva, which rejects
 * an item failing IsValid, looks its UID up with base_getItem, and then calls inserisci when no
 * row is found or modifica when one is. The server clock fills TIME_UPDATE and TIME_SINC, and
 * Global.CodiceMedicoLogin fills USER_UPDATE, never the item.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Collections.Generic;
using KBCore.Interface;

public abstract class CertINPSModCBase
{
	/// <summary>
	/// Deletes the row with the given UID and returns true only when database.Execute gives back a
	/// nonzero result; a zero result gives false.
	/// </summary>
	protected bool base_elimina(Guid uid)
	{
		string sSQL = @"delete from [CertINPSModC] 
				WHERE [UID] = @UID";
		var cmm = new SqlCommand(sSQL);
		cmm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmm.Parameters["UID"].Value = uid;
		return database.Execute(ref cmm) != 0;
	}

	/// <summary>
	/// Returns the row with the given UID mapped by drToDataField, or null when the query finds
	/// none; only the first row is read. base_Salva depends on this null to choose between insert
	/// and update.
	/// </summary>
	protected dati_CertINPSModC base_getItem(Guid uid)
	{
		string sSQL = @"select * from [CertINPSModC] 
				WHERE [UID] = @UID";
		var cmm = new SqlCommand(sSQL);
		cmm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmm.Parameters["UID"].Value = uid;
		// The select uses *, and drToDataField reads every column by name, so a table lacking one
		// of those columns makes the DataRow indexer throw an ArgumentException.
		var dt = database.getDataTableFromCmd(ref cmm);
		dati_CertINPSModC item = null;
		if (dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}

	/// <summary>
	/// A null, "" or "-1" codice means no filter, so every row in the table is returned. Any other
	/// value matches only rows whose Codice equals it, so "12" does not match "3120".
	/// </summary>
	protected List<dati_CertINPSModC> base_getList(string codice)
	{
		// Starting with WHERE 1=1 lets the optional Codice filter be added with a plain AND
		// whether or not it applies.
		string sSQL = @"select * from [CertINPSModC] 
				WHERE 1=1 ";
		// This test and the one that adds the parameter must stay identical, because @codice
		// appears in the SQL only when this branch runs.
		if (codice != null && !codice.ToString().Equals("") && !codice.ToString().Equals("-1")) {
			sSQL += " AND [CertINPSModC].Codice = @codice";
		}
		var cmm = new SqlCommand(sSQL);
		if (codice != null && !codice.ToString().Equals("") && !codice.ToString().Equals("-1")) {
			// A codice longer than 16 characters is cut to 16 by the parameter size before it
			// reaches the comparison.
			cmm.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmm.Parameters["codice"].Value = codice;
		}
		var dt = database.getDataTableFromCmd(ref cmm);
		var retValue = new List<dati_CertINPSModC>();
		// Each row becomes a new object; an empty table gives an empty list, not null, and with no
		// ORDER BY the list keeps whatever row order the server returns.
		foreach (DataRow dr in dt.Rows) {
			retValue.Add(drToDataField(dr));
		}
		return retValue;
	}

	/// <summary>
	/// Inserts the item as a new row under the UID it already carries; base_Salva calls this only
	/// after base_getItem found no row for that UID.
	/// </summary>
	private bool inserisci(dati_CertINPSModC item)
	{
		string sSQL = @"insert into [CertINPSModC] ([UID], [Codice], [Data], [Numero], [Anamnesi], [Obiettivita], [Diagnosi], [ICD9CM0], [Descrizione0], [ICD9CM1], [Descrizione1], [ICD9CM2], [Descrizione2], [ICD9CM3], [Descrizione3], [ICD9CM4], [Descrizione4], [Terapia], [Deambulare], [Neoplastica], [Patologia], [Domanda], [TIME_UPDATE], [USER_UPDATE], [Assistenza], [ControIndicazioni], [Invalidita], [Cecita], [Sordita], [Handicap], [Disabilita], [TIME_SINC])
				  VALUES (@UID, @Codice, @Data, @Numero, @Anamnesi, @Obiettivita, @Diagnosi, @ICD9CM0, @Descrizione0, @ICD9CM1, @Descrizione1, @ICD9CM2, @Descrizione2, @ICD9CM3, @Descrizione3, @ICD9CM4, @Descrizione4, @Terapia, @Deambulare, @Neoplastica, @Patologia, @Domanda, GETDATE(), @USER_UPDATE, @Assistenza, @ControIndicazioni, @Invalidita, @Cecita, @Sordita, @Handicap, @Disabilita, GETDATE())";
		var cmm = new SqlCommand(sSQL);
		// The sizes cap what is sent: Numero over 30 characters, an ICD9CM code over 50 or a
		// description over 255 is cut to that length, while int.MaxValue puts no practical limit
		// on Anamnesi, Obiettivita, Diagnosi and Terapia.
		cmm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmm.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmm.Parameters.Add("Numero", SqlDbType.VarChar, 30);
		cmm.Parameters.Add("Anamnesi", SqlDbType.VarChar, int.MaxValue);
		cmm.Parameters.Add("Obiettivita", SqlDbType.VarChar, int.MaxValue);
		cmm.Parameters.Add("Diagnosi", SqlDbType.VarChar, int.MaxValue);
		cmm.Parameters.Add("ICD9CM0", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione0", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("ICD9CM1", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione1", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("ICD9CM2", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione2", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("ICD9CM3", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione3", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("ICD9CM4", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione4", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("Terapia", SqlDbType.VarChar, int.MaxValue);
		cmm.Parameters.Add("Deambulare", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Neoplastica", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Patologia", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Domanda", SqlDbType.Int, 4);
		cmm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmm.Parameters.Add("Assistenza", SqlDbType.Bit, 2);
		cmm.Parameters.Add("ControIndicazioni", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Invalidita", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Cecita", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Sordita", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Handicap", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Disabilita", SqlDbType.Bit, 2);
		// Every value here, including UID, the bools and Domanda, passes through
		// database.CheckNull with the same second argument; modifica instead passes UID, the bools
		// and Domanda straight through.
		cmm.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmm.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmm.Parameters["Numero"].Value = database.CheckNull(item.numero, "-1232356");
		cmm.Parameters["Anamnesi"].Value = database.CheckNull(item.anamnesi, "-1232356");
		cmm.Parameters["Obiettivita"].Value = database.CheckNull(item.obiettivita, "-1232356");
		cmm.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmm.Parameters["ICD9CM0"].Value = database.CheckNull(item.icd9cm0, "-1232356");
		cmm.Parameters["Descrizione0"].Value = database.CheckNull(item.descrizione0, "-1232356");
		cmm.Parameters["ICD9CM1"].Value = database.CheckNull(item.icd9cm1, "-1232356");
		cmm.Parameters["Descrizione1"].Value = database.CheckNull(item.descrizione1, "-1232356");
		cmm.Parameters["ICD9CM2"].Value = database.CheckNull(item.icd9cm2, "-1232356");
		cmm.Parameters["Descrizione2"].Value = database.CheckNull(item.descrizione2, "-1232356");
		cmm.Parameters["ICD9CM3"].Value = database.CheckNull(item.icd9cm3, "-1232356");
		cmm.Parameters["Descrizione3"].Value = database.CheckNull(item.descrizione3, "-1232356");
		cmm.Parameters["ICD9CM4"].Value = database.CheckNull(item.icd9cm4, "-1232356");
		cmm.Parameters["Descrizione4"].Value = database.CheckNull(item.descrizione4, "-1232356");
		cmm.Parameters["Terapia"].Value = database.CheckNull(item.terapia, "-1232356");
		cmm.Parameters["Deambulare"].Value = database.CheckNull(item.deambulare, "-1232356");
		cmm.Parameters["Neoplastica"].Value = database.CheckNull(item.neoplastica, "-1232356");
		cmm.Parameters["Patologia"].Value = database.CheckNull(item.patologia, "-1232356");
		cmm.Parameters["Domanda"].Value = database.CheckNull(item.domanda, "-1232356");
		// USER_UPDATE comes from Global.CodiceMedicoLogin, not the item, and its size of 6 cuts a
		// longer login code to its first 6 characters.
		cmm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmm.Parameters["Assistenza"].Value = database.CheckNull(item.assistenza, "-1232356");
		cmm.Parameters["ControIndicazioni"].Value = database.CheckNull(item.controindicazioni, "-1232356");
		cmm.Parameters["Invalidita"].Value = database.CheckNull(item.invalidita, "-1232356");
		cmm.Parameters["Cecita"].Value = database.CheckNull(item.cecita, "-1232356");
		cmm.Parameters["Sordita"].Value = database.CheckNull(item.sordita, "-1232356");
		cmm.Parameters["Handicap"].Value = database.CheckNull(item.handicap, "-1232356");
		cmm.Parameters["Disabilita"].Value = database.CheckNull(item.disabilita, "-1232356");
		return database.Execute(ref cmm) != 0;
	}


	/// <summary>
	/// Rewrites every column except UID of the row whose UID equals item.uid, so a property left
	/// empty or at its default on the item replaces whatever was stored in that column.
	/// </summary>
	private bool modifica(dati_CertINPSModC item)
	{
		string sSQL = @"update [CertINPSModC] SET 
				[Codice] = @Codice, [Data] = @Data, [Numero] = @Numero, [Anamnesi] = @Anamnesi, [Obiettivita] = @Obiettivita, [Diagnosi] = @Diagnosi, [ICD9CM0] = @ICD9CM0, [Descrizione0] = @Descrizione0, [ICD9CM1] = @ICD9CM1, [Descrizione1] = @Descrizione1, [ICD9CM2] = @ICD9CM2, [Descrizione2] = @Descrizione2, [ICD9CM3] = @ICD9CM3, [Descrizione3] = @Descrizione3, [ICD9CM4] = @ICD9CM4, [Descrizione4] = @Descrizione4, [Terapia] = @Terapia, [Deambulare] = @Deambulare, [Neoplastica] = @Neoplastica, [Patologia] = @Patologia, [Domanda] = @Domanda, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Assistenza] = @Assistenza, [ControIndicazioni] = @ControIndicazioni, [Invalidita] = @Invalidita, [Cecita] = @Cecita, [Sordita] = @Sordita, [Handicap] = @Handicap, [Disabilita] = @Disabilita, TIME_SINC = GETDATE()
				WHERE [UID] = @UID";
		var cmm = new SqlCommand(sSQL);
		cmm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmm.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmm.Parameters.Add("Numero", SqlDbType.VarChar, 30);
		cmm.Parameters.Add("Anamnesi", SqlDbType.VarChar, int.MaxValue);
		cmm.Parameters.Add("Obiettivita", SqlDbType.VarChar, int.MaxValue);
		cmm.Parameters.Add("Diagnosi", SqlDbType.VarChar, int.MaxValue);
		cmm.Parameters.Add("ICD9CM0", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione0", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("ICD9CM1", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione1", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("ICD9CM2", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione2", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("ICD9CM3", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione3", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("ICD9CM4", SqlDbType.VarChar, 50);
		cmm.Parameters.Add("Descrizione4", SqlDbType.VarChar, 255);
		cmm.Parameters.Add("Terapia", SqlDbType.VarChar, int.MaxValue);
		cmm.Parameters.Add("Deambulare", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Neoplastica", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Patologia", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Domanda", SqlDbType.Int, 4);
		cmm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmm.Parameters.Add("Assistenza", SqlDbType.Bit, 2);
		cmm.Parameters.Add("ControIndicazioni", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Invalidita", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Cecita", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Sordita", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Handicap", SqlDbType.Bit, 2);
		cmm.Parameters.Add("Disabilita", SqlDbType.Bit, 2);
		// UID is only the WHERE key and is never changed by the update.
		cmm.Parameters["UID"].Value = item.uid;
		cmm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		// Data is sent as a SQL datetime, which accepts dates from 1753 onward. DateTime.MinValue,
		// the value drToDataField leaves when Data is NULL, is written back as NULL.
		cmm.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmm.Parameters["Numero"].Value = database.CheckNull(item.numero, "-1232356");
		cmm.Parameters["Anamnesi"].Value = database.CheckNull(item.anamnesi, "-1232356");
		cmm.Parameters["Obiettivita"].Value = database.CheckNull(item.obiettivita, "-1232356");
		cmm.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmm.Parameters["ICD9CM0"].Value = database.CheckNull(item.icd9cm0, "-1232356");
		cmm.Parameters["Descrizione0"].Value = database.CheckNull(item.descrizione0, "-1232356");
		cmm.Parameters["ICD9CM1"].Value = database.CheckNull(item.icd9cm1, "-1232356");
		cmm.Parameters["Descrizione1"].Value = database.CheckNull(item.descrizione1, "-1232356");
		cmm.Parameters["ICD9CM2"].Value = database.CheckNull(item.icd9cm2, "-1232356");
		cmm.Parameters["Descrizione2"].Value = database.CheckNull(item.descrizione2, "-1232356");
		cmm.Parameters["ICD9CM3"].Value = database.CheckNull(item.icd9cm3, "-1232356");
		cmm.Parameters["Descrizione3"].Value = database.CheckNull(item.descrizione3, "-1232356");
		cmm.Parameters["ICD9CM4"].Value = database.CheckNull(item.icd9cm4, "-1232356");
		cmm.Parameters["Descrizione4"].Value = database.CheckNull(item.descrizione4, "-1232356");
		cmm.Parameters["Terapia"].Value = database.CheckNull(item.terapia, "-1232356");
		// The bools and Domanda are sent as plain values, so they can never be written as NULL: a
		// row read with NULL there, which drToDataField left at the value a new object has, is
		// saved with that value instead.
		cmm.Parameters["Deambulare"].Value = item.deambulare;
		cmm.Parameters["Neoplastica"].Value = item.neoplastica;
		cmm.Parameters["Patologia"].Value = item.patologia;
		cmm.Parameters["Domanda"].Value = item.domanda;
		cmm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmm.Parameters["Assistenza"].Value = item.assistenza;
		cmm.Parameters["ControIndicazioni"].Value = item.controindicazioni;
		cmm.Parameters["Invalidita"].Value = item.invalidita;
		cmm.Parameters["Cecita"].Value = item.cecita;
		cmm.Parameters["Sordita"].Value = item.sordita;
		cmm.Parameters["Handicap"].Value = item.handicap;
		cmm.Parameters["Disabilita"].Value = item.disabilita;
		return database.Execute(ref cmm) != 0;
	}

	/// <summary>
	/// Builds one object from a row by column name. Text columns use ToString, so a NULL comes back
	/// as "" rather than null; UID, Data, the bools and Domanda are set only when not NULL and
	/// otherwise keep the value a new dati_CertINPSModC has.
	/// </summary>
	private dati_CertINPSModC drToDataField(DataRow dr)
	{
		dati_CertINPSModC retValue = new dati_CertINPSModC();
		if (dr["UID"] != DBNull.Value) {
			// The UID goes through its string form and Guid.Parse, so the column value must print
			// as a valid Guid.
			retValue.uid = Guid.Parse(dr["UID"].ToString());
		}
		retValue.codice = dr["Codice"].ToString();
		if (dr["Data"] != DBNull.Value) {
			retValue.data = Convert.ToDateTime(dr["Data"]);
		}
		retValue.numero = dr["Numero"].ToString();
		retValue.anamnesi = dr["Anamnesi"].ToString();
		retValue.obiettivita = dr["Obiettivita"].ToString();
		retValue.diagnosi = dr["Diagnosi"].ToString();
		retValue.icd9cm0 = dr["ICD9CM0"].ToString();
		retValue.descrizione0 = dr["Descrizione0"].ToString();
		retValue.icd9cm1 = dr["ICD9CM1"].ToString();
		retValue.descrizione1 = dr["Descrizione1"].ToString();
		retValue.icd9cm2 = dr["ICD9CM2"].ToString();
		retValue.descrizione2 = dr["Descrizione2"].ToString();
		retValue.icd9cm3 = dr["ICD9CM3"].ToString();
		retValue.descrizione3 = dr["Descrizione3"].ToString();
		retValue.icd9cm4 = dr["ICD9CM4"].ToString();
		retValue.descrizione4 = dr["Descrizione4"].ToString();
		retValue.terapia = dr["Terapia"].ToString();
		if (dr["Deambulare"] != DBNull.Value) {
			retValue.deambulare = Convert.ToBoolean(dr["Deambulare"]);
		}
		if (dr["Neoplastica"] != DBNull.Value) {
			retValue.neoplastica = Convert.ToBoolean(dr["Neoplastica"]);
		}
		if (dr["Patologia"] != DBNull.Value) {
			retValue.patologia = Convert.ToBoolean(dr["Patologia"]);
		}
		if (dr["Domanda"] != DBNull.Value) {
			// Convert.ToInt32 throws OverflowException for a stored number outside the int range.
			retValue.domanda = Convert.ToInt32(dr["Domanda"]);
		}
		if (dr["Assistenza"] != DBNull.Value) {
			retValue.assistenza = Convert.ToBoolean(dr["Assistenza"]);
		}
		if (dr["ControIndicazioni"] != DBNull.Value) {
			retValue.controindicazioni = Convert.ToBoolean(dr["ControIndicazioni"]);
		}
		if (dr["Invalidita"] != DBNull.Value) {
			retValue.invalidita = Convert.ToBoolean(dr["Invalidita"]);
		}
		if (dr["Cecita"] != DBNull.Value) {
			retValue.cecita = Convert.ToBoolean(dr["Cecita"]);
		}
		if (dr["Sordita"] != DBNull.Value) {
			retValue.sordita = Convert.ToBoolean(dr["Sordita"]);
		}
		if (dr["Handicap"] != DBNull.Value) {
			retValue.handicap = Convert.ToBoolean(dr["Handicap"]);
		}
		if (dr["Disabilita"] != DBNull.Value) {
			retValue.disabilita = Convert.ToBoolean(dr["Disabilita"]);
		}
		return retValue;
	}

    /// <summary>
    /// Returns false without touching the table when IsValid fails; otherwise returns the result of
    /// inserisci when base_getItem finds no row for item.uid, else that of modifica. An item that
    /// passes IsValid and whose UID has no row is inserted, and saving it again finds the row and
    /// updates it.
    /// </summary>
    protected bool base_Salva(dati_CertINPSModC item)
    {
        if (!item.IsValid()) return false;
        if (base_getItem(item.uid) == null) return inserisci(item);
        return modifica(item);
    }
}
