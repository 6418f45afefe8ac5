/*
 * Reads and writes rows of the [GS] table, which are identified by Codice. Each method builds a
 * parameterized SqlCommand and passes it to database.Execute or database.getDataTableFromCmd. Rows
 * that are read come back as dati_GS objects through drToDataField. base_Salva checks the item,
 * looks up its Codice with base_getItem, and then calls inserisci or modifica. The class has no
 * fields, so no state carries over between calls.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

public abstract class GSBase
{
	protected bool base_elimina( string codice)
	{
		SqlCommand sqlCommand = new SqlCommand(@"delete from [GS] 
				WHERE [Codice] = @Codice");
		sqlCommand.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		sqlCommand.Parameters["Codice"].Value = codice;
		
		return database.Execute(ref sqlCommand) !=0;		
	}	

	/// <summary>
	/// Returns null when no row has this Codice. If several rows matched, only the first row of the
	/// table would be mapped.
	/// </summary>
	protected dati_GS base_getItem( string codice)
	{
		SqlCommand sqlCommand = new SqlCommand(@"select * from [GS] 
				WHERE [Codice] = @Codice");
		sqlCommand.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		sqlCommand.Parameters["Codice"].Value = codice;
						
		// The filter in base_getItem is an exact equality on Codice, the same test that
		// base_elimina and modifica use.
		DataTable dataTable = database.getDataTableFromCmd(ref sqlCommand);
		dati_GS dati = null;
		if (dataTable.Rows.Count > 0) 
			dati = drToDataField(dataTable.Rows[0]);		
		
		return dati;		
	}
	
	protected List<dati_GS> base_getList( string codice)
	{
		SqlCommand sqlCommand = new SqlCommand(@"select * from [GS] 
				WHERE 1=1 ");
		// Null, "" and "-1" all mean no filter and return every row. Any other value must equal
		// Codice, so "12" does not find "A123".
		if((codice != null) && (codice.ToString() != "") && (codice.ToString() != "-1"))
		{
			sqlCommand.CommandText += " AND [GS].Codice = @codice";
			sqlCommand.Parameters.Add("codice", SqlDbType.VarChar, 16);
			sqlCommand.Parameters["codice"].Value = codice;
		}
		DataTable dataTable = database.getDataTableFromCmd(ref sqlCommand);
		List<dati_GS> dati = new List<dati_GS>();
		foreach (DataRow dr in dataTable.Rows)		
			dati.Add(drToDataField(dr));
		return dati;
	}
	
	private bool inserisci(dati_GS item)
	{
		// TIME_UPDATE and TIME_SINC are both set by GETDATE() on the server, so they follow the
		// database clock and not the client's.
		SqlCommand sqlCommand = new SqlCommand(@"insert into [GS] ([Codice], [Gruppo], [Flags], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @Gruppo, @Flags, GETDATE(), @USER_UPDATE, GETDATE())");

		sqlCommand.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		sqlCommand.Parameters.Add("Gruppo", SqlDbType.VarChar, 50);
		sqlCommand.Parameters.Add("Flags", SqlDbType.Int);
		sqlCommand.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

		sqlCommand.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		sqlCommand.Parameters["Gruppo"].Value = database.CheckNull(item.gruppo, "-1232356");
		sqlCommand.Parameters["Flags"].Value = database.CheckNull(item.flags, "-1232356");
		// USER_UPDATE is taken from Global.CodiceMedicoLogin at save time, not from the item. Its
		// parameter is declared with a size of 6.
		sqlCommand.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		
		return database.Execute(ref sqlCommand) != 0;
	}
	
	private bool modifica(dati_GS item)
	{
		// Codice is used only in the WHERE clause and is never in SET, so modifica cannot change a
		// row's key. A changed Codice makes base_Salva insert a new row instead.
		SqlCommand sqlCommand = new SqlCommand(@"update [GS] SET 
				[Gruppo] = @Gruppo, [Flags] = @Flags, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice");

		sqlCommand.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		sqlCommand.Parameters.Add("Gruppo", SqlDbType.VarChar, 50);
		sqlCommand.Parameters.Add("Flags", SqlDbType.Int);
		sqlCommand.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

		sqlCommand.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		sqlCommand.Parameters["Gruppo"].Value = database.CheckNull(item.gruppo, "-1232356");
		sqlCommand.Parameters["Flags"].Value = database.CheckNull(item.flags, "-1232356");
		sqlCommand.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
				
		return database.Execute(ref sqlCommand) != 0;
	}
	
	private dati_GS drToDataField(DataRow dr)
	{
		dati_GS dati = new dati_GS();		
		// ToString turns a NULL column (DBNull) into an empty string, so codice and gruppo are
		// never null after a read.
		dati.codice = dr["Codice"].ToString();
		dati.gruppo = dr["Gruppo"].ToString();
		// A NULL Flags leaves flags at 0, so a stored NULL and a stored 0 read back the same.
		if (dr["Flags"] != DBNull.Value) dati.flags = Convert.ToInt32( dr["Flags"]);
		
		return dati;
	}
	
	protected bool base_Salva( dati_GS item)
	{
		// An invalid item returns false before any query runs. Example: a new Codice "X1" has no
		// row, so base_getItem returns null and inserisci runs; saving "X1" again finds the row
		// and runs modifica.
		if (!item.IsValid()) return false;
		if (base_getItem( item.codice) == null) return inserisci( item);
		return modifica( item);
	}
}
