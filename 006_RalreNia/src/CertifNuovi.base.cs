/*
 * Reads and writes rows of the CertifNuovi table, keyed by the Guid column UID, as
 * dati_CertifNuovi objects for derived classes. Reads go through drToDataField. base_Salva checks
 * IsValid, asks base_getItem whether the UID exists, and then calls inserisci or modifica. Both
 * writes stamp TIME_UPDATE and TIME_SINC with GETDATE() on the server and take USER_UPDATE from
 * Global.CodiceMedicoLogin. base_elimina removes the row outright; it does not touch Cancellato or
 * DataCanc.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Linq;

///-------------------------------------------------------------------------------------------------
/// file:	DataBase\CertifNuovi.base.cs
///
/// summary:	Implements the certif nuovi.base class
/// Questo file e' autogenerato, il codice scritto in eventuali classi
/// derivate non verra' sovrascritto quindi non dovra' essere modificato manualmente.
///-------------------------------------------------------------------------------------------------


public abstract class CertifNuoviBase
{
	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di delete su CertifNuovi.
	/// param name="uid"></param>
	/// returns:	True se l'argomento viene eliminato altrimenti False.
	///-------------------------------------------------------------------------------------------------
	protected bool base_elimina(System.Guid uid)
	{
		// Deletes by UID alone. The result is true only when database.Execute returns a non-zero
		// value.
		SqlCommand cmd = new SqlCommand(@"delete from [CertifNuovi] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		cmd.Parameters["UID"].Value = uid;
		return (database.Execute(ref cmd) != 0);
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di select su CertifNuovi.
	/// param name="uid"></param>
	/// returns:	Una variabile di tipo dati_CertifNuovi.
	///-------------------------------------------------------------------------------------------------
	protected dati_CertifNuovi base_getItem(System.Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [CertifNuovi] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		cmd.Parameters["UID"].Value = uid;
		System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_CertifNuovi dato = null;
		// A missing UID returns null, which base_Salva uses to choose inserisci.
		if(dt.Rows.Count > 0) {
			dato = drToDataField(dt.Rows[0]);
		}
		return dato;
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di select su CertifNuovi.
	/// returns:	List<dati_CertifNuovi>.
	///-------------------------------------------------------------------------------------------------
	protected List<dati_CertifNuovi> base_getList(string codice)
	{
		// The constant 1=1 lets the optional Codice filter be appended with " AND ..." whether or
		// not it is used.
		SqlCommand cmd = new SqlCommand(@"select * from [CertifNuovi] 
				WHERE 1=1 ");
			// A codice of null, "" or "-1" skips the filter and returns every row, including rows
			// whose Cancellato is set.
			if(codice != null && codice.ToString() != "" && codice.ToString() != "-1")
			{
				// Codice must equal codice, so "AB" does not match "XABY", and input beyond 16
				// characters is cut.
				cmd.CommandText += " AND [CertifNuovi].Codice = @codice";
				cmd.Parameters.Add("codice", System.Data.SqlDbType.VarChar,16);
				cmd.Parameters["codice"].Value = codice;
			}

		System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_CertifNuovi> lista = new List<dati_CertifNuovi>();
		foreach(System.Data.DataRow dr in dt.Rows) {
			lista.Add(drToDataField(dr));
		}
		return lista;
	}

	private bool inserisci(dati_CertifNuovi item)
	{
		// The UID comes from the item, not from the database. The caller must give it a value,
		// since base_IsValid rejects Guid.Empty.
		SqlCommand cmd = new SqlCommand(@"insert into [CertifNuovi] ([UID], [Codice], [Data], [Certificato], [Testo], [Cancellato], [DataCanc], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @Data, @Certificato, @Testo, @Cancellato, @DataCanc, GETDATE(), @USER_UPDATE, GETDATE())");

		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar,16);
		cmd.Parameters.Add("Data", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("Certificato", System.Data.SqlDbType.VarChar,255);
		cmd.Parameters.Add("Testo", System.Data.SqlDbType.VarChar,int.MaxValue);
		cmd.Parameters.Add("Cancellato", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("DataCanc", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["Certificato"].Value = database.CheckNull(item.certificato, "-1232356");
		cmd.Parameters["Testo"].Value = database.CheckNull(item.testo, "-1232356");
		cmd.Parameters["Cancellato"].Value = database.CheckNull(item.cancellato, "-1232356");
		cmd.Parameters["DataCanc"].Value = database.CheckNull(item.datacanc, "-1232356");
		// The user comes from the login global, not from the item.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 

		return (database.Execute(ref cmd) != 0);
	}

	private bool modifica(dati_CertifNuovi item)
	{
		// UID is left out of the SET list and used only in WHERE. Changing an item's uid makes
		// base_Salva insert a new row instead of updating the old one.
		SqlCommand cmd = new SqlCommand(@"update [CertifNuovi] SET 
				[Codice] = @Codice, [Data] = @Data, [Certificato] = @Certificato, [Testo] = @Testo, [Cancellato] = @Cancellato, [DataCanc] = @DataCanc, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar,16);
		cmd.Parameters.Add("Data", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("Certificato", System.Data.SqlDbType.VarChar,255);
		cmd.Parameters.Add("Testo", System.Data.SqlDbType.VarChar,int.MaxValue);
		cmd.Parameters.Add("Cancellato", System.Data.SqlDbType.Bit,2);
		cmd.Parameters.Add("DataCanc", System.Data.SqlDbType.DateTime,16);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		// As on insert, values go through CheckNull.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["Certificato"].Value = database.CheckNull(item.certificato, "-1232356");
		cmd.Parameters["Testo"].Value = database.CheckNull(item.testo, "-1232356");
		cmd.Parameters["Cancellato"].Value = database.CheckNull(item.cancellato, "-1232356");
		cmd.Parameters["DataCanc"].Value = database.CheckNull(item.datacanc, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 

		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Maps one result row by column name. Text columns use ToString(), so NULL becomes "".
	/// </summary>
	private dati_CertifNuovi drToDataField(System.Data.DataRow dr)
	{
		dati_CertifNuovi result = new dati_CertifNuovi();
		// UID is read through its string form and parsed back to a Guid. A NULL UID leaves
		// Guid.Empty.
		if(dr["UID"] != DBNull.Value) { result.uid = Guid.Parse(dr["UID"].ToString()); }
		result.codice = dr["Codice"].ToString();
		if(dr["Data"] != DBNull.Value) { result.data = Convert.ToDateTime(dr["Data"]); }
		result.certificato = dr["Certificato"].ToString();
		result.testo = dr["Testo"].ToString();
		// A NULL Cancellato reads as false, and a NULL Data or DataCanc leaves DateTime.MinValue,
		// so those defaults cannot be told apart from stored values.
		if(dr["Cancellato"] != DBNull.Value) { result.cancellato = Convert.ToBoolean(dr["Cancellato"]); }
		if(dr["DataCanc"] != DBNull.Value) { result.datacanc = Convert.ToDateTime(dr["DataCanc"]); }
		return result;
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue un insert Into or update a CertifNuovi se base_getItem() restituisce un valore nullo
	/// param name="item"></param>
	/// returns:	True if it succeeds, false if it fails.
	///-------------------------------------------------------------------------------------------------
	protected bool base_Salva(dati_CertifNuovi item)
	{
		// An item whose IsValid fails is refused without touching the database.
		if (!item.IsValid())
			return false;

		// Existence is decided by UID alone. For example, an item with a new Guid goes to
		// inserisci, and saving it again goes to modifica.
		if (base_getItem(item.uid) == null)
			return inserisci(item);
		else
			return modifica(item);
	}
}
