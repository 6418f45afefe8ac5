/*
 * Stores and loads rows of the ProtocolliDiagnosi table, each keyed by a UID and holding a
 * diagnosis code, a description and an associated diagnosis code. Every method builds its own
 * SqlCommand and hands it to the database helper; rows coming back are turned into
 * dati_ProtocolliDiagnosi objects by drToDataField. base_Salva validates the item, then probes
 * base_getItem with its UID to decide between inserisci and modifica. Both write paths set the
 * audit columns the same way, with server time and the current login.
 */
#region Using
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Xml.Serialization;
#endregion
public abstract class ProtocolliDiagnosiBase
{
#region Metodi Base
	
    /// <summary>
	/// Elimina dalla tabella ProtocolliDiagnosi
	/// </summary>
	///<param name="uid">Chiave primaria</param>
    protected bool base_elimina(Guid uid)
    {
		// The UID parameter alone identifies the row; no other column is checked before deleting.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"delete from [ProtocolliDiagnosi] 
				WHERE [UID] = @UID");
		// Parametri
		comando.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		// Valori Parametri
		comando.Parameters["UID"].Value = uid; 


        // Any nonzero value from database.Execute counts as success.
        return (database.Execute(ref comando) != 0);
    }
    // Fine elimina
    
    /// <summary>
	/// Ritorna un ProtocolliDiagnosi in base ai parametri passati
	/// </summary>
	///<param name="uid">Chiave primaria</param>
    protected dati_ProtocolliDiagnosi base_getItem(Guid uid)
    {
        System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"select * from [ProtocolliDiagnosi] 
				WHERE [UID] = @UID");
		// Parametri
		comando.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		// Valori Parametri
		comando.Parameters["UID"].Value = uid; 

        System.Data.DataTable tabella = database.getDataTableFromCmd(ref comando);
		dati_ProtocolliDiagnosi item = null;
		// Only Rows[0] is used; an empty result returns null, which is the signal base_Salva uses
		// to insert.
		if (tabella.Rows.Count > 0)
		{
			item = drToDataField(tabella.Rows[0]);
		}
		return item;
    }
    // Fine get item

    /// <summary>
	/// Ritorna una lista di dati_ProtocolliDiagnosi
	/// </summary>
    protected List<dati_ProtocolliDiagnosi> base_getList()
    {
        // No filter follows WHERE 1=1, so the whole table is loaded into one DataTable at once.
        System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"select * from [ProtocolliDiagnosi] 
				WHERE 1=1 ");
        System.Data.DataTable tabella = database.getDataTableFromCmd(ref comando);
        List<dati_ProtocolliDiagnosi> lista = new List<dati_ProtocolliDiagnosi>();
        foreach (System.Data.DataRow dr in tabella.Rows)
        {
            lista.Add(drToDataField(dr));
        }
        // The loop keeps the table's row order in the list; no rows gives an empty list.
        return lista;
    }
    // Fine getList
	
    /// <summary>
	/// Inserisce un ProtocolliDiagnosi
	/// </summary>
	///<param name="item">Item ProtocolliDiagnosi</param>
  private bool inserisci(dati_ProtocolliDiagnosi item)
    {
		// Values pass through database.CheckNull, as on update. Keep the parameters and the SQL
		// column list in step.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"insert into [ProtocolliDiagnosi] ([UID], [CodiceDiagnosi], [Descrizione], [CodiceDiagnosiAssociata], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @CodiceDiagnosi, @Descrizione, @CodiceDiagnosiAssociata, GETDATE(), @USER_UPDATE, GETDATE())");
		// Parametri
		comando.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		// CodiceDiagnosi and CodiceDiagnosiAssociata share the 10-character size and Descrizione
		// allows 255; SqlClient cuts longer strings to these sizes.
		comando.Parameters.Add("CodiceDiagnosi", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("Descrizione", System.Data.SqlDbType.VarChar, 255);
		comando.Parameters.Add("CodiceDiagnosiAssociata", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		// Valori Parametri
		comando.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356"); 
		comando.Parameters["CodiceDiagnosi"].Value = database.CheckNull(item.codicediagnosi,"-1232356"); 
		comando.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione,"-1232356"); 
		comando.Parameters["CodiceDiagnosiAssociata"].Value = database.CheckNull(item.codicediagnosiassociata,"-1232356"); 
        // The author column is filled from Global.CodiceMedicoLogin on every insert, whatever the
        // item holds.
        comando.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        
		return (database.Execute(ref comando) != 0);
    }
    // Fine inserisci
	
    /// <summary>
	/// Modifica  un ProtocolliDiagnosi
	/// </summary>
	///<param name="item">Item ProtocolliDiagnosi</param>
   private bool modifica( dati_ProtocolliDiagnosi item)
    {
		// The SET list covers every column but UID, so modifica cannot move a row to another key;
		// TIME_SINC is reset to GETDATE() together with TIME_UPDATE.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"update [ProtocolliDiagnosi] SET 
				[CodiceDiagnosi] = @CodiceDiagnosi, [Descrizione] = @Descrizione, [CodiceDiagnosiAssociata] = @CodiceDiagnosiAssociata, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		// Parametri
		comando.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		comando.Parameters.Add("CodiceDiagnosi", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("Descrizione", System.Data.SqlDbType.VarChar, 255);
		comando.Parameters.Add("CodiceDiagnosiAssociata", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		// Valori Parametri
		comando.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356"); 
		comando.Parameters["CodiceDiagnosi"].Value = database.CheckNull(item.codicediagnosi,"-1232356"); 
		comando.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione,"-1232356"); 
		comando.Parameters["CodiceDiagnosiAssociata"].Value = database.CheckNull(item.codicediagnosiassociata,"-1232356"); 
        comando.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        
		return (database.Execute(ref comando) != 0);
    }
    // Fine modifica
    
    /// <summary>
    /// Trasforma System.Data.DataRow in un oggetto dati_ProtocolliDiagnosi
    /// </summary>
    private dati_ProtocolliDiagnosi drToDataField( DataRow dr)
    {
		// A NULL UID leaves uid at Guid.Empty; the three text columns are read with ToString,
		// turning NULL into an empty string.
		dati_ProtocolliDiagnosi item = new dati_ProtocolliDiagnosi();
		// Uid
		if (dr["UID"] != DBNull.Value)
			item.uid = Guid.Parse(dr["UID"].ToString()); 
		// CodiceDiagnosi
		item.codicediagnosi = dr["CodiceDiagnosi"].ToString();
		// Descrizione
		item.descrizione = dr["Descrizione"].ToString();
		// CodiceDiagnosiAssociata
		item.codicediagnosiassociata = dr["CodiceDiagnosiAssociata"].ToString();
		return item;
    }
    // fine drToDataField
	
    /// <summary>
	/// Salva o Modifica ProtocolliDiagnosi
	/// </summary>
	///<param name="item">Item ProtocolliDiagnosi</param>
	protected bool base_Salva(dati_ProtocolliDiagnosi item)
	{
		// A false here means nothing was written; base_getItem is not even called.
		if (!item.IsValid())
		{
			return false;
		}
		else
		{
			// One select by UID, then one insert or update. Example: when an earlier save has
			// already stored this UID, getItem returns that row and modifica overwrites its
			// columns with this item's values.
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
