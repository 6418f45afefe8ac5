/*
 * Manages rows of [Indotte], which are identified by the pair Pr and MedPresc. base_elimina,
 * base_getItem and modifica all match on both columns. base_getList filters by a Codice substring
 * instead of an exact value. base_Salva checks the item, looks up the key pair, and then calls
 * inserisci or modifica, and rows read back pass through drToDataField. Each method builds its own
 * SqlCommand, so calls do not depend on each other's order.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

public abstract class IndotteBase
{
	/// <summary>
	/// Both key columns must match. The same Pr under another MedPresc is a different row and is
	/// left untouched.
	/// </summary>
	protected bool base_elimina( int pr, string medpresc)
	{
		SqlCommand sqlCommand = new SqlCommand(@"delete from [Indotte] 
				WHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		sqlCommand.Parameters.Add("Pr", SqlDbType.Int);
		sqlCommand.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		sqlCommand.Parameters["Pr"].Value = pr;
		sqlCommand.Parameters["MedPresc"].Value = medpresc;
		
		return database.Execute(ref sqlCommand) !=0;		
	}	

	/// <summary>
	/// Returns null when the pair Pr and MedPresc has no row. Otherwise it maps the first row
	/// returned.
	/// </summary>
	protected dati_Indotte base_getItem( int pr, string medpresc)
	{
		SqlCommand sqlCommand = new SqlCommand(@"select * from [Indotte] 
				WHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		sqlCommand.Parameters.Add("Pr", SqlDbType.Int);
		sqlCommand.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		sqlCommand.Parameters["Pr"].Value = pr;
		sqlCommand.Parameters["MedPresc"].Value = medpresc;
						
		DataTable dataTable = database.getDataTableFromCmd(ref sqlCommand);
		dati_Indotte dati = null;
		if (dataTable.Rows.Count > 0) 
			dati = drToDataField(dataTable.Rows[0]);		
		
		return dati;		
	}
	
	protected List<dati_Indotte> base_getList( string codice)
	{
		SqlCommand sqlCommand = new SqlCommand(@"select * from [Indotte] 
				WHERE 1=1 ");
		// Null, "" and "-1" skip the filter and return every row.
		if((codice != null) && (codice.ToString() != "") && (codice.ToString() != "-1"))
		{
			// Unlike the [GS] and [ImmaginiScannerizzate] lists, Codice is matched with LIKE and a
			// wildcard on both sides, so "12" finds both "A123" and "B12". A % or _ typed in the
			// input also acts as a wildcard. The parameter size is 30, which matches the Codice
			// parameter in inserisci.
			sqlCommand.CommandText += " AND [Indotte].Codice LIKE '%' + @codice + '%'";
			sqlCommand.Parameters.Add("codice", SqlDbType.VarChar, 30);
			sqlCommand.Parameters["codice"].Value = codice;
		}
		DataTable dataTable = database.getDataTableFromCmd(ref sqlCommand);
		List<dati_Indotte> dati = new List<dati_Indotte>();
		foreach (DataRow dr in dataTable.Rows)		
			dati.Add(drToDataField(dr));
		return dati;
	}
	
	private bool inserisci(dati_Indotte item)
	{
		// Pr is written from the item, not generated, so the caller supplies both key parts. UID
		// is stored as text in a VarChar(50) parameter, not as a Guid.
		SqlCommand sqlCommand = new SqlCommand(@"insert into [Indotte] ([Pr], [Dottore], [Data], [Codice], [Struttura], [MedPresc], [CodIndotta], [NumCicli], [DataScad], [AggrCiclo], [TIME_UPDATE], [USER_UPDATE], [UID], [TIME_SINC])
				  VALUES (@Pr, @Dottore, @Data, @Codice, @Struttura, @MedPresc, @CodIndotta, @NumCicli, @DataScad, @AggrCiclo, GETDATE(), @USER_UPDATE, @UID, GETDATE())");

		sqlCommand.Parameters.Add("Pr", SqlDbType.Int);
		sqlCommand.Parameters.Add("Dottore", SqlDbType.VarChar, 80);
		sqlCommand.Parameters.Add("Data", SqlDbType.DateTime);
		sqlCommand.Parameters.Add("Codice", SqlDbType.VarChar, 30);
		sqlCommand.Parameters.Add("Struttura", SqlDbType.VarChar, 100);
		sqlCommand.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		sqlCommand.Parameters.Add("CodIndotta", SqlDbType.Int);
		sqlCommand.Parameters.Add("NumCicli", SqlDbType.Int);
		sqlCommand.Parameters.Add("DataScad", SqlDbType.DateTime);
		sqlCommand.Parameters.Add("AggrCiclo", SqlDbType.Int);
		sqlCommand.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		sqlCommand.Parameters.Add("UID", SqlDbType.VarChar, 50);

		// Every item value passes through database.CheckNull before it is assigned, including the
		// integer key Pr.
		sqlCommand.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		sqlCommand.Parameters["Dottore"].Value = database.CheckNull(item.dottore, "-1232356");
		sqlCommand.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		sqlCommand.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		sqlCommand.Parameters["Struttura"].Value = database.CheckNull(item.struttura, "-1232356");
		sqlCommand.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		sqlCommand.Parameters["CodIndotta"].Value = database.CheckNull(item.codindotta, "-1232356");
		sqlCommand.Parameters["NumCicli"].Value = database.CheckNull(item.numcicli, "-1232356");
		sqlCommand.Parameters["DataScad"].Value = database.CheckNull(item.datascad, "-1232356");
		sqlCommand.Parameters["AggrCiclo"].Value = database.CheckNull(item.aggrciclo, "-1232356");
		// USER_UPDATE comes from Global.CodiceMedicoLogin, while TIME_UPDATE and TIME_SINC come
		// from GETDATE() on the server.
		sqlCommand.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		sqlCommand.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		
		return database.Execute(ref sqlCommand) != 0;
	}
	
	private bool modifica(dati_Indotte item)
	{
		// Pr and MedPresc appear only in the WHERE clause, so they never change here. UID and
		// Codice, by contrast, are overwritten with the item's values.
		SqlCommand sqlCommand = new SqlCommand(@"update [Indotte] SET 
				[Dottore] = @Dottore, [Data] = @Data, [Codice] = @Codice, [Struttura] = @Struttura, [CodIndotta] = @CodIndotta, [NumCicli] = @NumCicli, [DataScad] = @DataScad, [AggrCiclo] = @AggrCiclo, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [UID] = @UID, TIME_SINC = GETDATE()
				WHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");

		sqlCommand.Parameters.Add("Pr", SqlDbType.Int);
		sqlCommand.Parameters.Add("Dottore", SqlDbType.VarChar, 80);
		sqlCommand.Parameters.Add("Data", SqlDbType.DateTime);
		sqlCommand.Parameters.Add("Codice", SqlDbType.VarChar, 30);
		sqlCommand.Parameters.Add("Struttura", SqlDbType.VarChar, 100);
		sqlCommand.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		sqlCommand.Parameters.Add("CodIndotta", SqlDbType.Int);
		sqlCommand.Parameters.Add("NumCicli", SqlDbType.Int);
		sqlCommand.Parameters.Add("DataScad", SqlDbType.DateTime);
		sqlCommand.Parameters.Add("AggrCiclo", SqlDbType.Int);
		sqlCommand.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		sqlCommand.Parameters.Add("UID", SqlDbType.VarChar, 50);

		// Apart from Data and DataScad, values are assigned directly from the item without
		// database.CheckNull.
		sqlCommand.Parameters["Pr"].Value = item.pr;
		sqlCommand.Parameters["Dottore"].Value = item.dottore;
		// Dates go through CheckNull as in insert. SqlDbType.DateTime accepts years 1753 to 9999, and an
		// unassigned DateTime is 0001-01-01.
		sqlCommand.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		sqlCommand.Parameters["Codice"].Value = item.codice;
		sqlCommand.Parameters["Struttura"].Value = item.struttura;
		sqlCommand.Parameters["MedPresc"].Value = item.medpresc;
		sqlCommand.Parameters["CodIndotta"].Value = item.codindotta;
		sqlCommand.Parameters["NumCicli"].Value = item.numcicli;
		sqlCommand.Parameters["DataScad"].Value = database.CheckNull(item.datascad, "-1232356");
		sqlCommand.Parameters["AggrCiclo"].Value = item.aggrciclo;
		sqlCommand.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		sqlCommand.Parameters["UID"].Value = item.uid;
				
		return database.Execute(ref sqlCommand) != 0;
	}
	
	private dati_Indotte drToDataField(DataRow dr)
	{
		dati_Indotte dati = new dati_Indotte();		
		// Integer and date columns that are NULL keep their defaults, 0 and 0001-01-01. A NULL
		// CodIndotta therefore reads back as 0.
		if (dr["Pr"] != DBNull.Value) dati.pr = Convert.ToInt32( dr["Pr"]);
		dati.dottore = dr["Dottore"].ToString();
		if (dr["Data"] != DBNull.Value) dati.data = Convert.ToDateTime( dr["Data"]);
		dati.codice = dr["Codice"].ToString();
		dati.struttura = dr["Struttura"].ToString();
		dati.medpresc = dr["MedPresc"].ToString();
		if (dr["CodIndotta"] != DBNull.Value) dati.codindotta = Convert.ToInt32( dr["CodIndotta"]);
		if (dr["NumCicli"] != DBNull.Value) dati.numcicli = Convert.ToInt32( dr["NumCicli"]);
		if (dr["DataScad"] != DBNull.Value) dati.datascad = Convert.ToDateTime( dr["DataScad"]);
		if (dr["AggrCiclo"] != DBNull.Value) dati.aggrciclo = Convert.ToInt32( dr["AggrCiclo"]);
		// uid stays a string, and a NULL UID becomes an empty string through ToString.
		dati.uid = dr["UID"].ToString();
		
		return dati;
	}
	
	protected bool base_Salva( dati_Indotte item)
	{
		if (!item.IsValid()) return false;
		// Example: an item with Pr 5 and MedPresc "ABC" has no row, so inserisci runs. After
		// Dottore is changed, saving again finds (5, "ABC") and modifica updates that row.
		if (base_getItem( item.pr, item.medpresc) == null) return inserisci( item);
		return modifica( item);
	}
}
