/*
 * Stores [Informatore] visit records, identified by the pair CodDitta and DataVisita. Each method
 * builds a parameterized SqlCommand for the shared database helper, and rows read back are mapped
 * by drToDataField. base_Salva checks the item, looks up the key pair, and then inserts or
 * updates. base_getList takes no filter and returns the whole table.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

public abstract class InformatoreBase
{
	/// <summary>
	/// DataVisita is matched on its full date and time. A visit stored at 10:30 is not found or
	/// deleted with a value of midnight on the same day.
	/// </summary>
	protected bool base_elimina( string codditta, System.DateTime datavisita)
	{
		SqlCommand sqlCommand = new SqlCommand(@"delete from [Informatore] 
				WHERE [CodDitta] = @CodDitta AND [DataVisita] = @DataVisita");
		// CodDitta is declared as VarChar(4) wherever it is used as a parameter.
		sqlCommand.Parameters.Add("CodDitta", SqlDbType.VarChar, 4);
		sqlCommand.Parameters.Add("DataVisita", SqlDbType.DateTime);
		sqlCommand.Parameters["CodDitta"].Value = codditta;
		sqlCommand.Parameters["DataVisita"].Value = datavisita;
		
		return database.Execute(ref sqlCommand) !=0;		
	}	

	protected dati_Informatore base_getItem( string codditta, System.DateTime datavisita)
	{
		SqlCommand sqlCommand = new SqlCommand(@"select * from [Informatore] 
				WHERE [CodDitta] = @CodDitta AND [DataVisita] = @DataVisita");
		sqlCommand.Parameters.Add("CodDitta", SqlDbType.VarChar, 4);
		sqlCommand.Parameters.Add("DataVisita", SqlDbType.DateTime);
		sqlCommand.Parameters["CodDitta"].Value = codditta;
		sqlCommand.Parameters["DataVisita"].Value = datavisita;
						
		DataTable dataTable = database.getDataTableFromCmd(ref sqlCommand);
		// Returns null when no row matches the pair. Otherwise it maps the first row returned.
		dati_Informatore dati = null;
		if (dataTable.Rows.Count > 0) 
			dati = drToDataField(dataTable.Rows[0]);		
		
		return dati;		
	}
	
	/// <summary>
	/// Unlike the other base_getList methods, this one has no parameter and always returns every
	/// row. The order is whatever the server returns.
	/// </summary>
	protected List<dati_Informatore> base_getList()
	{
		SqlCommand sqlCommand = new SqlCommand(@"select * from [Informatore] 
				WHERE 1=1 ");
		DataTable dataTable = database.getDataTableFromCmd(ref sqlCommand);
		List<dati_Informatore> dati = new List<dati_Informatore>();
		foreach (DataRow dr in dataTable.Rows)		
			dati.Add(drToDataField(dr));
		return dati;
	}
	
	private bool inserisci(dati_Informatore item)
	{
		SqlCommand sqlCommand = new SqlCommand(@"insert into [Informatore] ([CodDitta], [Cognome], [Nome], [Tel], [DataVisita], [Descrizione], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@CodDitta, @Cognome, @Nome, @Tel, @DataVisita, @Descrizione, GETDATE(), @USER_UPDATE, GETDATE())");

		sqlCommand.Parameters.Add("CodDitta", SqlDbType.VarChar, 4);
		sqlCommand.Parameters.Add("Cognome", SqlDbType.VarChar, 50);
		sqlCommand.Parameters.Add("Nome", SqlDbType.VarChar, 50);
		sqlCommand.Parameters.Add("Tel", SqlDbType.VarChar, 50);
		sqlCommand.Parameters.Add("DataVisita", SqlDbType.DateTime);
		// Descrizione is declared with int.MaxValue as its size, while the other text parameters
		// use 50.
		sqlCommand.Parameters.Add("Descrizione", SqlDbType.VarChar, int.MaxValue);
		sqlCommand.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

		sqlCommand.Parameters["CodDitta"].Value = database.CheckNull(item.codditta, "-1232356");
		sqlCommand.Parameters["Cognome"].Value = database.CheckNull(item.cognome, "-1232356");
		sqlCommand.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
		sqlCommand.Parameters["Tel"].Value = database.CheckNull(item.tel, "-1232356");
		sqlCommand.Parameters["DataVisita"].Value = database.CheckNull(item.datavisita, "-1232356");
		sqlCommand.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
		// USER_UPDATE comes from Global.CodiceMedicoLogin, and the two time columns come from
		// GETDATE().
		sqlCommand.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		
		return database.Execute(ref sqlCommand) != 0;
	}
	
	private bool modifica(dati_Informatore item)
	{
		// CodDitta and DataVisita appear only in the WHERE clause, so a visit's company code or
		// date is never changed here. Saving a new date through base_Salva inserts another row
		// instead.
		SqlCommand sqlCommand = new SqlCommand(@"update [Informatore] SET 
				[Cognome] = @Cognome, [Nome] = @Nome, [Tel] = @Tel, [Descrizione] = @Descrizione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [CodDitta] = @CodDitta AND [DataVisita] = @DataVisita");

		sqlCommand.Parameters.Add("CodDitta", SqlDbType.VarChar, 4);
		sqlCommand.Parameters.Add("Cognome", SqlDbType.VarChar, 50);
		sqlCommand.Parameters.Add("Nome", SqlDbType.VarChar, 50);
		sqlCommand.Parameters.Add("Tel", SqlDbType.VarChar, 50);
		sqlCommand.Parameters.Add("DataVisita", SqlDbType.DateTime);
		sqlCommand.Parameters.Add("Descrizione", SqlDbType.VarChar, int.MaxValue);
		sqlCommand.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

		sqlCommand.Parameters["CodDitta"].Value = database.CheckNull(item.codditta, "-1232356");
		sqlCommand.Parameters["Cognome"].Value = database.CheckNull(item.cognome, "-1232356");
		sqlCommand.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
		sqlCommand.Parameters["Tel"].Value = database.CheckNull(item.tel, "-1232356");
		// DataVisita is still passed because the WHERE clause needs it to locate the row.
		sqlCommand.Parameters["DataVisita"].Value = database.CheckNull(item.datavisita, "-1232356");
		sqlCommand.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
		sqlCommand.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
				
		return database.Execute(ref sqlCommand) != 0;
	}
	
	private dati_Informatore drToDataField(DataRow dr)
	{
		dati_Informatore dati = new dati_Informatore();		
		// ToString turns a NULL text column into an empty string.
		dati.codditta = dr["CodDitta"].ToString();
		dati.cognome = dr["Cognome"].ToString();
		dati.nome = dr["Nome"].ToString();
		dati.tel = dr["Tel"].ToString();
		// A NULL DataVisita leaves the default 0001-01-01, the value that
		// dati_InformatoreBase.base_IsValid treats as missing.
		if (dr["DataVisita"] != DBNull.Value) dati.datavisita = Convert.ToDateTime( dr["DataVisita"]);
		dati.descrizione = dr["Descrizione"].ToString();
		
		return dati;
	}
	
	protected bool base_Salva( dati_Informatore item)
	{
		if (!item.IsValid()) return false;
		// Example: CodDitta "AB12" with a visit on a given day and time has no row, so inserisci
		// runs. Saving it again with a new Tel finds the pair and runs modifica.
		if (base_getItem( item.codditta, item.datavisita) == null) return inserisci( item);
		return modifica( item);
	}
}
