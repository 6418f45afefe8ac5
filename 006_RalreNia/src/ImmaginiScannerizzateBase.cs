/*
 * Keeps document records in [ImmaginiScannerizzate], each with a Codice, a type, a document name
 * and an extension. Rows are identified by a Guid UID, while base_getList groups them by Codice.
 * Every query is a parameterized SqlCommand run through the shared database helper, and every row
 * read is mapped by drToDataField. base_Salva checks the item, looks up its UID, and then inserts
 * or updates. No state is kept between calls.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

public abstract class ImmaginiScannerizzateBase
{
	protected bool base_elimina( System.Guid uid)
	{
		SqlCommand sqlCommand = new SqlCommand(@"delete from [ImmaginiScannerizzate] 
				WHERE [UID] = @UID");
		// The UniqueIdentifier parameter has a size of 16 bytes, the size of a Guid. The same
		// declaration appears in base_getItem, inserisci and modifica.
		sqlCommand.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		sqlCommand.Parameters["UID"].Value = uid;
		
		return database.Execute(ref sqlCommand) !=0;		
	}	

	protected dati_ImmaginiScannerizzate base_getItem( System.Guid uid)
	{
		// The lookup is by UID alone. Codice plays no part in finding or deleting a single record.
		SqlCommand sqlCommand = new SqlCommand(@"select * from [ImmaginiScannerizzate] 
				WHERE [UID] = @UID");
		sqlCommand.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		sqlCommand.Parameters["UID"].Value = uid;
						
		DataTable dataTable = database.getDataTableFromCmd(ref sqlCommand);
		// Returns null when no row has this UID. Otherwise it maps the first row returned.
		dati_ImmaginiScannerizzate dati = null;
		if (dataTable.Rows.Count > 0) 
			dati = drToDataField(dataTable.Rows[0]);		
		
		return dati;		
	}
	
	protected List<dati_ImmaginiScannerizzate> base_getList( string codice)
	{
		SqlCommand sqlCommand = new SqlCommand(@"select * from [ImmaginiScannerizzate] 
				WHERE 1=1 ");
		// Null, "" and "-1" skip the filter and list every document. Any other value must equal
		// Codice.
		if((codice != null) && (codice.ToString() != "") && (codice.ToString() != "-1"))
		{
			sqlCommand.CommandText += " AND [ImmaginiScannerizzate].Codice = @codice";
			sqlCommand.Parameters.Add("codice", SqlDbType.VarChar, 16);
			sqlCommand.Parameters["codice"].Value = codice;
		}
		DataTable dataTable = database.getDataTableFromCmd(ref sqlCommand);
		List<dati_ImmaginiScannerizzate> dati = new List<dati_ImmaginiScannerizzate>();
		foreach (DataRow dr in dataTable.Rows)		
			dati.Add(drToDataField(dr));
		return dati;
	}
	
	private bool inserisci(dati_ImmaginiScannerizzate item)
	{
		// UID is written from the item and is not generated by the database, so the caller must
		// set it before saving. TIME_UPDATE and TIME_SINC take the server time from GETDATE().
		SqlCommand sqlCommand = new SqlCommand(@"insert into [ImmaginiScannerizzate] ([UID], [Codice], [Tipo], [NomeDocumento], [Estensione], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @Tipo, @NomeDocumento, @Estensione, GETDATE(), @USER_UPDATE, GETDATE())");

		sqlCommand.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		sqlCommand.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		// Tipo and Estensione are declared with a size of 5 and NomeDocumento with a size of 255,
		// both in inserisci and in modifica.
		sqlCommand.Parameters.Add("Tipo", SqlDbType.VarChar, 5);
		sqlCommand.Parameters.Add("NomeDocumento", SqlDbType.VarChar, 255);
		sqlCommand.Parameters.Add("Estensione", SqlDbType.VarChar, 5);
		sqlCommand.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

		sqlCommand.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		sqlCommand.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		sqlCommand.Parameters["Tipo"].Value = database.CheckNull(item.tipo, "-1232356");
		sqlCommand.Parameters["NomeDocumento"].Value = database.CheckNull(item.nomedocumento, "-1232356");
		sqlCommand.Parameters["Estensione"].Value = database.CheckNull(item.estensione, "-1232356");
		// USER_UPDATE comes from Global.CodiceMedicoLogin, not from the item.
		sqlCommand.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		
		return database.Execute(ref sqlCommand) != 0;
	}
	
	private bool modifica(dati_ImmaginiScannerizzate item)
	{
		// Unlike [GS], Codice is in the SET list here, so saving an existing UID with a new Codice
		// moves that record to the other Codice instead of adding a row.
		SqlCommand sqlCommand = new SqlCommand(@"update [ImmaginiScannerizzate] SET 
				[Codice] = @Codice, [Tipo] = @Tipo, [NomeDocumento] = @NomeDocumento, [Estensione] = @Estensione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

		sqlCommand.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		sqlCommand.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		sqlCommand.Parameters.Add("Tipo", SqlDbType.VarChar, 5);
		sqlCommand.Parameters.Add("NomeDocumento", SqlDbType.VarChar, 255);
		sqlCommand.Parameters.Add("Estensione", SqlDbType.VarChar, 5);
		sqlCommand.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

		sqlCommand.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		sqlCommand.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		sqlCommand.Parameters["Tipo"].Value = database.CheckNull(item.tipo, "-1232356");
		sqlCommand.Parameters["NomeDocumento"].Value = database.CheckNull(item.nomedocumento, "-1232356");
		sqlCommand.Parameters["Estensione"].Value = database.CheckNull(item.estensione, "-1232356");
		sqlCommand.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
				
		return database.Execute(ref sqlCommand) != 0;
	}
	
	private dati_ImmaginiScannerizzate drToDataField(DataRow dr)
	{
		dati_ImmaginiScannerizzate dati = new dati_ImmaginiScannerizzate();		
		// The UID is read through its string form and Guid.Parse. A NULL UID leaves uid at
		// Guid.Empty.
		if (dr["UID"] != DBNull.Value) dati.uid = Guid.Parse(dr["UID"].ToString());
		// For the text columns, ToString turns NULL into an empty string.
		dati.codice = dr["Codice"].ToString();
		dati.tipo = dr["Tipo"].ToString();
		dati.nomedocumento = dr["NomeDocumento"].ToString();
		dati.estensione = dr["Estensione"].ToString();
		
		return dati;
	}
	
	protected bool base_Salva( dati_ImmaginiScannerizzate item)
	{
		if (!item.IsValid()) return false;
		// Existence is decided by UID alone, so two items with the same Codice but different UIDs
		// are handled as two separate records. Example: a fresh Guid gets no match and is
		// inserted; saving it again runs modifica.
		if (base_getItem( item.uid) == null) return inserisci( item);
		return modifica( item);
	}
}
