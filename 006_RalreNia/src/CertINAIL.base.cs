/*
 * Reads and writes rows of the CertINAIL table, keyed by the pair Progr and MedPresc, as
 * dati_CertINAIL objects for derived classes. Every read passes each DataRow through
 * drToDataField. base_Salva is the only way to write: it returns false for an item whose IsValid
 * fails, looks the key up with base_getItem, and then calls inserisci when no row exists or
 * modifica when one does. Both writes set TIME_UPDATE and TIME_SINC from the server clock with
 * GETDATE() and take USER_UPDATE from Global.CodiceMedicoLogin, not from the item.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Linq;

///-------------------------------------------------------------------------------------------------
/// file:	DataBase\CertINAIL.base.cs
///
/// summary:	Implements the cert inail.base class
/// Questo file e' autogenerato, il codice scritto in eventuali classi
/// derivate non verra' sovrascritto quindi non dovra' essere modificato manualmente.
///-------------------------------------------------------------------------------------------------


public abstract class CertINAILBase
{
	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di delete su CertINAIL.
	/// param name="progr"></param>
	/// param name="medpresc"></param>
	/// returns:	True se l'argomento viene eliminato altrimenti False.
	///-------------------------------------------------------------------------------------------------
	protected bool base_elimina(int progr, string medpresc)
	{
		// Both key columns must match. The result is true only when database.Execute returns a
		// non-zero value, so a key with no row gives false.
		SqlCommand cmd = new SqlCommand(@"delete from [CertINAIL] 
				WHERE [Progr] = @Progr AND [MedPresc] = @MedPresc");
		cmd.Parameters.Add("Progr", System.Data.SqlDbType.Int,4);
		cmd.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar,7);
		cmd.Parameters["Progr"].Value = progr;
		cmd.Parameters["MedPresc"].Value = medpresc;
		return (database.Execute(ref cmd) != 0);
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di select su CertINAIL.
	/// param name="progr"></param>
	/// param name="medpresc"></param>
	/// returns:	Una variabile di tipo dati_CertINAIL.
	///-------------------------------------------------------------------------------------------------
	protected dati_CertINAIL base_getItem(int progr, string medpresc)
	{
		// Selects every column by the full key. Only the first returned row is used.
		SqlCommand cmd = new SqlCommand(@"select * from [CertINAIL] 
				WHERE [Progr] = @Progr AND [MedPresc] = @MedPresc");
		cmd.Parameters.Add("Progr", System.Data.SqlDbType.Int,4);
		cmd.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar,7);
		cmd.Parameters["Progr"].Value = progr;
		cmd.Parameters["MedPresc"].Value = medpresc;
		System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_CertINAIL dato = null;
		// With no matching row the result stays null, and base_Salva reads that null as "insert".
		if(dt.Rows.Count > 0) {
			dato = drToDataField(dt.Rows[0]);
		}
		return dato;
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di select su CertINAIL.
	/// returns:	List<dati_CertINAIL>.
	///-------------------------------------------------------------------------------------------------
	protected List<dati_CertINAIL> base_getList(string codice)
	{
		// The constant 1=1 lets the optional filter below be appended with a plain " AND ..."
		// whether or not it is used.
		SqlCommand cmd = new SqlCommand(@"select * from [CertINAIL] 
				WHERE 1=1 ");
			// A codice of null, "" or "-1" adds no filter, so the query returns every row in the
			// table. For example, base_getList("-1") lists all certificates.
			if(codice != null && codice.ToString() != "" && codice.ToString() != "-1")
			{
				// Codice must equal the input, so "RSS" does not find "XRSSY".
				cmd.CommandText += " AND [CertINAIL].Codice = @codice";
				cmd.Parameters.Add("codice", System.Data.SqlDbType.VarChar,16);
				cmd.Parameters["codice"].Value = codice;
			}

		System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_CertINAIL> lista = new List<dati_CertINAIL>();
		foreach(System.Data.DataRow dr in dt.Rows) {
			lista.Add(drToDataField(dr));
		}
		return lista;
	}

	private bool inserisci(dati_CertINAIL item)
	{
		// TIME_UPDATE and TIME_SINC are not parameters. GETDATE() fills both with the database
		// server's time at insert.
		SqlCommand cmd = new SqlCommand(@"insert into [CertINAIL] ([Codice], [Progr], [DataPrognosi], [DataInizio], [DataRilascio], [CodiceNosologico], [Turno], [Inizio], [Continuazione], [Ricaduta], [Diagnosi], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @Progr, @DataPrognosi, @DataInizio, @DataRilascio, @CodiceNosologico, @Turno, @Inizio, @Continuazione, @Ricaduta, @Diagnosi, @MedPresc, GETDATE(), @USER_UPDATE, GETDATE())");

		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar,16);
		cmd.Parameters.Add("Progr", System.Data.SqlDbType.Int,4);
		cmd.Parameters.Add("DataPrognosi", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("DataInizio", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("DataRilascio", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("CodiceNosologico", System.Data.SqlDbType.VarChar,3);
		cmd.Parameters.Add("Turno", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("Inizio", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("Continuazione", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("Ricaduta", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("Diagnosi", System.Data.SqlDbType.VarChar,255);
		cmd.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar,7);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Progr"].Value = database.CheckNull(item.progr, "-1232356");
		cmd.Parameters["DataPrognosi"].Value = database.CheckNull(item.dataprognosi, "-1232356");
		cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		cmd.Parameters["DataRilascio"].Value = database.CheckNull(item.datarilascio, "-1232356");
		cmd.Parameters["CodiceNosologico"].Value = database.CheckNull(item.codicenosologico, "-1232356");
		cmd.Parameters["Turno"].Value = database.CheckNull(item.turno, "-1232356");
		cmd.Parameters["Inizio"].Value = database.CheckNull(item.inizio, "-1232356");
		cmd.Parameters["Continuazione"].Value = database.CheckNull(item.continuazione, "-1232356");
		cmd.Parameters["Ricaduta"].Value = database.CheckNull(item.ricaduta, "-1232356");
		cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		// The writing user comes from the login global, so any user field on the item is ignored
		// here.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 

		return (database.Execute(ref cmd) != 0);
	}

	private bool modifica(dati_CertINAIL item)
	{
		// The SET list leaves out Progr and MedPresc because they only pick the row. If an item's
		// progr or medpresc is changed, base_Salva finds no row for the new key and inserts a new
		// one, and the old row stays.
		SqlCommand cmd = new SqlCommand(@"update [CertINAIL] SET 
				[Codice] = @Codice, [DataPrognosi] = @DataPrognosi, [DataInizio] = @DataInizio, [DataRilascio] = @DataRilascio, [CodiceNosologico] = @CodiceNosologico, [Turno] = @Turno, [Inizio] = @Inizio, [Continuazione] = @Continuazione, [Ricaduta] = @Ricaduta, [Diagnosi] = @Diagnosi, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Progr] = @Progr AND [MedPresc] = @MedPresc");

		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar,16);
		cmd.Parameters.Add("Progr", System.Data.SqlDbType.Int,4);
		cmd.Parameters.Add("DataPrognosi", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("DataInizio", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("DataRilascio", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("CodiceNosologico", System.Data.SqlDbType.VarChar,3);
		cmd.Parameters.Add("Turno", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("Inizio", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("Continuazione", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("Ricaduta", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("Diagnosi", System.Data.SqlDbType.VarChar,255);
		cmd.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar,7);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		// As on insert, values go through CheckNull.
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		// Progr and MedPresc are still bound even though they are not updated, because the WHERE
		// clause needs them.
		cmd.Parameters["Progr"].Value = database.CheckNull(item.progr, "-1232356");
		cmd.Parameters["DataPrognosi"].Value = database.CheckNull(item.dataprognosi, "-1232356");
		cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		cmd.Parameters["DataRilascio"].Value = database.CheckNull(item.datarilascio, "-1232356");
		cmd.Parameters["CodiceNosologico"].Value = database.CheckNull(item.codicenosologico, "-1232356");
		cmd.Parameters["Turno"].Value = database.CheckNull(item.turno, "-1232356");
		cmd.Parameters["Inizio"].Value = database.CheckNull(item.inizio, "-1232356");
		cmd.Parameters["Continuazione"].Value = database.CheckNull(item.continuazione, "-1232356");
		cmd.Parameters["Ricaduta"].Value = database.CheckNull(item.ricaduta, "-1232356");
		cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 

		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Builds a dati_CertINAIL from one result row, reading columns by name, so the query must
	/// return all twelve data columns.
	/// </summary>
	private dati_CertINAIL drToDataField(System.Data.DataRow dr)
	{
		dati_CertINAIL result = new dati_CertINAIL();
		// DBNull.ToString() returns an empty string, so a NULL in a text column comes back as ""
		// and never as null.
		result.codice = dr["Codice"].ToString();
		// A NULL in an int, date or bit column leaves the property at its default: 0,
		// DateTime.MinValue (year 1) or false. dati_CertINAILBase.base_IsValid rejects progr 0 and
		// dates in year 1, so a row read back with a NULL DataPrognosi fails that check.
		if(dr["Progr"] != DBNull.Value) { result.progr = Convert.ToInt32(dr["Progr"]); }
		if(dr["DataPrognosi"] != DBNull.Value) { result.dataprognosi = Convert.ToDateTime(dr["DataPrognosi"]); }
		if(dr["DataInizio"] != DBNull.Value) { result.datainizio = Convert.ToDateTime(dr["DataInizio"]); }
		if(dr["DataRilascio"] != DBNull.Value) { result.datarilascio = Convert.ToDateTime(dr["DataRilascio"]); }
		result.codicenosologico = dr["CodiceNosologico"].ToString();
		if(dr["Turno"] != DBNull.Value) { result.turno = Convert.ToBoolean(dr["Turno"]); }
		if(dr["Inizio"] != DBNull.Value) { result.inizio = Convert.ToBoolean(dr["Inizio"]); }
		if(dr["Continuazione"] != DBNull.Value) { result.continuazione = Convert.ToBoolean(dr["Continuazione"]); }
		if(dr["Ricaduta"] != DBNull.Value) { result.ricaduta = Convert.ToBoolean(dr["Ricaduta"]); }
		result.diagnosi = dr["Diagnosi"].ToString();
		result.medpresc = dr["MedPresc"].ToString();
		return result;
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue un insert Into or update a CertINAIL se base_getItem() restituisce un valore nullo
	/// param name="item"></param>
	/// returns:	True if it succeeds, false if it fails.
	///-------------------------------------------------------------------------------------------------
	protected bool base_Salva(dati_CertINAIL item)
	{
		// An invalid item returns false before any database access.
		if (!item.IsValid())
			return false;

		// Takes two round trips: a lookup, then the write. For example, progr 5 with medpresc "X"
		// and no stored row goes to inserisci; a second save of the same key goes to modifica.
		if (base_getItem(item.progr, item.medpresc) == null)
			return inserisci(item);
		else
			return modifica(item);
	}
}
