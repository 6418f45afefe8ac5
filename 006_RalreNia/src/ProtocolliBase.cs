/*
 * Reads and writes rows of the Protocolli table, identified by the UID column, through the shared
 * database helper. Reads build a parameterized select and map each DataRow to a dati_Protocolli
 * with drToDataField. base_Salva is the write entry point: it checks item.IsValid, looks the UID
 * up with base_getItem, and then calls inserisci when no row comes back or modifica when one does.
 * Both writes stamp TIME_UPDATE and TIME_SINC with the server's GETDATE() and USER_UPDATE with
 * Global.CodiceMedicoLogin.
 */
#region Using
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Xml.Serialization;
#endregion
public abstract class ProtocolliBase
{
#region Metodi Base
	
    /// <summary>
	/// Elimina dalla tabella Protocolli
	/// </summary>
	///<param name="uid">Chiave primaria</param>
    protected bool base_elimina(Guid uid)
    {
		// Deletion matches UID alone; the UniqueIdentifier parameter has size 16, the byte length
		// of a Guid.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"delete from [Protocolli] 
				WHERE [UID] = @UID");
		// Parametri
		comando.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		// Valori Parametri
		comando.Parameters["UID"].Value = uid; 


        // Success is read from database.Execute: any nonzero return gives true and zero gives
        // false, the same test that inserisci and modifica use.
        return (database.Execute(ref comando) != 0);
    }
    // Fine elimina
    
    /// <summary>
	/// Ritorna un Protocolli in base ai parametri passati
	/// </summary>
	///<param name="uid">Chiave primaria</param>
    protected dati_Protocolli base_getItem(Guid uid)
    {
        System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"select * from [Protocolli] 
				WHERE [UID] = @UID");
		// Parametri
		comando.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		// Valori Parametri
		comando.Parameters["UID"].Value = uid; 

        System.Data.DataTable tabella = database.getDataTableFromCmd(ref comando);
		dati_Protocolli item = null;
		// Only the first row is mapped; with no matching row item stays null, and base_Salva reads
		// that null as "not yet stored" and inserts.
		if (tabella.Rows.Count > 0)
		{
			item = drToDataField(tabella.Rows[0]);
		}
		return item;
    }
    // Fine get item

    /// <summary>
	/// Ritorna una lista di dati_Protocolli
	/// </summary>
    protected List<dati_Protocolli> base_getList()
    {
        // WHERE 1=1 applies no filter, so every Protocolli row is read; with no ORDER BY the list
        // follows whatever order the server returns.
        System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"select * from [Protocolli] 
				WHERE 1=1 ");
        System.Data.DataTable tabella = database.getDataTableFromCmd(ref comando);
        List<dati_Protocolli> lista = new List<dati_Protocolli>();
        // An empty table gives an empty list, not null.
        foreach (System.Data.DataRow dr in tabella.Rows)
        {
            lista.Add(drToDataField(dr));
        }
        return lista;
    }
    // Fine getList
	
    /// <summary>
	/// Inserisce un Protocolli
	/// </summary>
	///<param name="item">Item Protocolli</param>
  private bool inserisci(dati_Protocolli item)
    {
		// Here each value goes through database.CheckNull, as in modifica.
		// The parameter list and the column list in the SQL text must be changed together.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"insert into [Protocolli] ([UID], [CodiceDiagnosi], [DescrizioneDiagnosi], [CodPresc], [Descrizione], [TipoPresc], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @CodiceDiagnosi, @DescrizioneDiagnosi, @CodPresc, @Descrizione, @TipoPresc, GETDATE(), @USER_UPDATE, GETDATE())");
		// Parametri
		comando.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		// The sizes 10, 255 and 1 bound each VarChar parameter; SqlClient cuts a longer string to
		// that length before sending it.
		comando.Parameters.Add("CodiceDiagnosi", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("DescrizioneDiagnosi", System.Data.SqlDbType.VarChar, 255);
		comando.Parameters.Add("CodPresc", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("Descrizione", System.Data.SqlDbType.VarChar, 255);
		comando.Parameters.Add("TipoPresc", System.Data.SqlDbType.VarChar, 1);
		comando.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		// Valori Parametri
		comando.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356"); 
		comando.Parameters["CodiceDiagnosi"].Value = database.CheckNull(item.codicediagnosi,"-1232356"); 
		comando.Parameters["DescrizioneDiagnosi"].Value = database.CheckNull(item.descrizionediagnosi,"-1232356"); 
		comando.Parameters["CodPresc"].Value = database.CheckNull(item.codpresc,"-1232356"); 
		comando.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione,"-1232356"); 
		comando.Parameters["TipoPresc"].Value = database.CheckNull(item.tipopresc,"-1232356"); 
        // USER_UPDATE ignores the item and always takes Global.CodiceMedicoLogin, so the row
        // records whoever is logged in when it is saved.
        comando.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        
		return (database.Execute(ref comando) != 0);
    }
    // Fine inserisci
	
    /// <summary>
	/// Modifica  un Protocolli
	/// </summary>
	///<param name="item">Item Protocolli</param>
   private bool modifica( dati_Protocolli item)
    {
		// Every non-key column is rewritten from item, so a blank field in item overwrites the
		// stored value; UID is only matched in WHERE and never changed.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"update [Protocolli] SET 
				[CodiceDiagnosi] = @CodiceDiagnosi, [DescrizioneDiagnosi] = @DescrizioneDiagnosi, [CodPresc] = @CodPresc, [Descrizione] = @Descrizione, [TipoPresc] = @TipoPresc, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		// Parametri
		comando.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		comando.Parameters.Add("CodiceDiagnosi", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("DescrizioneDiagnosi", System.Data.SqlDbType.VarChar, 255);
		comando.Parameters.Add("CodPresc", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("Descrizione", System.Data.SqlDbType.VarChar, 255);
		comando.Parameters.Add("TipoPresc", System.Data.SqlDbType.VarChar, 1);
		comando.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		// Valori Parametri
		comando.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356"); 
		comando.Parameters["CodiceDiagnosi"].Value = database.CheckNull(item.codicediagnosi,"-1232356"); 
		comando.Parameters["DescrizioneDiagnosi"].Value = database.CheckNull(item.descrizionediagnosi,"-1232356"); 
		comando.Parameters["CodPresc"].Value = database.CheckNull(item.codpresc,"-1232356"); 
		comando.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione,"-1232356"); 
		comando.Parameters["TipoPresc"].Value = database.CheckNull(item.tipopresc,"-1232356"); 
        // Each update replaces USER_UPDATE with the current login, not the one that created the
        // row.
        comando.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        
		return (database.Execute(ref comando) != 0);
    }
    // Fine modifica
    
    /// <summary>
    /// Trasforma System.Data.DataRow in un oggetto dati_Protocolli
    /// </summary>
    private dati_Protocolli drToDataField( DataRow dr)
    {
		// Unset properties keep their defaults: a NULL UID leaves uid as Guid.Empty. The string
		// columns go through ToString, so a NULL there becomes an empty string rather than null.
		dati_Protocolli item = new dati_Protocolli();
		// Uid
		if (dr["UID"] != DBNull.Value)
			item.uid = Guid.Parse(dr["UID"].ToString()); 
		// CodiceDiagnosi
		item.codicediagnosi = dr["CodiceDiagnosi"].ToString();
		// DescrizioneDiagnosi
		item.descrizionediagnosi = dr["DescrizioneDiagnosi"].ToString();
		// CodPresc
		item.codpresc = dr["CodPresc"].ToString();
		// Descrizione
		item.descrizione = dr["Descrizione"].ToString();
		// TipoPresc
		item.tipopresc = dr["TipoPresc"].ToString();
		return item;
    }
    // fine drToDataField
	
    /// <summary>
	/// Salva o Modifica Protocolli
	/// </summary>
	///<param name="item">Item Protocolli</param>
	protected bool base_Salva(dati_Protocolli item)
	{
		// Validation runs first, so an invalid item never reaches the database; callers get the
		// same false they would see from a failed write.
		if (!item.IsValid())
		{
			return false;
		}
		else
		{
			// The existence check picks the statement. Example: an item with a new Guid finds no
			// row here and goes to inserisci; saving it again finds that row and goes to modifica.
			if (base_getItem(item.uid) == null)
			{
				return inserisci(item);
			}
			else
			{
				return modifica(item);
			}
		}
	}
    // Fine Salva
	
#endregion	
}
