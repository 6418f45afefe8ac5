/*
 * Keeps the RegistroASL table in step with dati_RegistroASL items, where a row is identified by
 * three values together: Codice, CodFarm and DataInizio. Reads run a parameterized select through
 * the database helper and map rows with drToDataField; base_getList may restrict the read to one
 * Codice. base_Salva is the save path: it validates the item, looks up all three key parts with
 * base_getItem, and chooses inserisci or modifica from the result. Both writes let the server
 * stamp TIME_UPDATE and TIME_SINC and record Global.CodiceMedicoLogin as USER_UPDATE.
 */
#region Using
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Xml.Serialization;
#endregion
public abstract class RegistroASLBase
{
#region Metodi Base
	
    /// <summary>
	/// Elimina dalla tabella RegistroASL
	/// </summary>
	///<param name="codice">Parte della chiave primaria</param>
	///<param name="codfarm">Parte della chiave primaria</param>
	///<param name="datainizio">Parte della chiave primaria</param>
    protected bool base_elimina(String codice, String codfarm, DateTime datainizio)
    {
		// All three key parts must match. DataInizio is compared as a full date and time, so a
		// value that differs only in its time of day deletes nothing.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"delete from [RegistroASL] 
				WHERE [Codice] = @Codice AND [CodFarm] = @CodFarm AND [DataInizio] = @DataInizio");
		// Parametri
		comando.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		comando.Parameters.Add("CodFarm", System.Data.SqlDbType.VarChar, 9);
		comando.Parameters.Add("DataInizio", System.Data.SqlDbType.DateTime, 16);
		// Valori Parametri
		comando.Parameters["Codice"].Value = codice; 
		comando.Parameters["CodFarm"].Value = codfarm; 
		comando.Parameters["DataInizio"].Value = datainizio; 


        // The bool reflects a nonzero return from database.Execute.
        return (database.Execute(ref comando) != 0);
    }
    // Fine elimina
    
    /// <summary>
	/// Ritorna un RegistroASL in base ai parametri passati
	/// </summary>
	///<param name="codice">Parte della chiave primaria</param>
	///<param name="codfarm">Parte della chiave primaria</param>
	///<param name="datainizio">Parte della chiave primaria</param>
    protected dati_RegistroASL base_getItem(String codice, String codfarm, DateTime datainizio)
    {
        System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"select * from [RegistroASL] 
				WHERE [Codice] = @Codice AND [CodFarm] = @CodFarm AND [DataInizio] = @DataInizio");
		// Parametri
		comando.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		comando.Parameters.Add("CodFarm", System.Data.SqlDbType.VarChar, 9);
		// As in base_elimina, DataInizio must equal the stored value exactly, time included, for
		// the row to be found.
		comando.Parameters.Add("DataInizio", System.Data.SqlDbType.DateTime, 16);
		// Valori Parametri
		comando.Parameters["Codice"].Value = codice; 
		comando.Parameters["CodFarm"].Value = codfarm; 
		comando.Parameters["DataInizio"].Value = datainizio; 

        System.Data.DataTable tabella = database.getDataTableFromCmd(ref comando);
		dati_RegistroASL item = null;
		// First row only; null when nothing matches, which base_Salva treats as a new row to
		// insert.
		if (tabella.Rows.Count > 0)
		{
			item = drToDataField(tabella.Rows[0]);
		}
		return item;
    }
    // Fine get item

    /// <summary>
	/// Ritorna una lista di dati_RegistroASL
	/// </summary>
    protected List<dati_RegistroASL> base_getList(String codice)
    {
        System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"select * from [RegistroASL] 
				WHERE 1=1 ");
        // null, an empty string and "-1" all skip the filter and return the whole table. Example:
        // "A12" adds the Codice condition; "-1" leaves the query at WHERE 1=1.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1") 
        {
            // This matches Codice exactly: "12" does not find "A12B".
            comando.CommandText += " AND [RegistroASL].Codice = @codice";
            comando.Parameters.Add("codice", System.Data.SqlDbType.VarChar, 16);
            comando.Parameters["codice"].Value = codice; 
        }
        // Without a filter every row is read; with one, the list can still hold several rows for
        // that Codice that differ in CodFarm or DataInizio.
        System.Data.DataTable tabella = database.getDataTableFromCmd(ref comando);
        List<dati_RegistroASL> lista = new List<dati_RegistroASL>();
        foreach (System.Data.DataRow dr in tabella.Rows)
        {
            lista.Add(drToDataField(dr));
        }
        return lista;
    }
    // Fine getList
	
    /// <summary>
	/// Inserisce un RegistroASL
	/// </summary>
	///<param name="item">Item RegistroASL</param>
  private bool inserisci(dati_RegistroASL item)
    {
		// All three key parts come from the item. Values go through database.CheckNull, as on
		// update, so keep them in step with the SQL column list.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"insert into [RegistroASL] ([Codice], [CodFarm], [DataInizio], [DataFine], [QuantMax], [QuantPresc], [Protocollo], [TIME_UPDATE], [USER_UPDATE], [Ente], [TIME_SINC])
				  VALUES (@Codice, @CodFarm, @DataInizio, @DataFine, @QuantMax, @QuantPresc, @Protocollo, GETDATE(), @USER_UPDATE, @Ente, GETDATE())");
		// Parametri
		comando.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		// VarChar sizes are 16 for Codice, 9 for CodFarm, 10 for Protocollo and 100 for Ente;
		// SqlClient cuts a longer string to its size before sending.
		comando.Parameters.Add("CodFarm", System.Data.SqlDbType.VarChar, 9);
		comando.Parameters.Add("DataInizio", System.Data.SqlDbType.DateTime, 16);
		comando.Parameters.Add("DataFine", System.Data.SqlDbType.DateTime, 16);
		comando.Parameters.Add("QuantMax", System.Data.SqlDbType.Int, 4);
		comando.Parameters.Add("QuantPresc", System.Data.SqlDbType.Int, 4);
		comando.Parameters.Add("Protocollo", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		comando.Parameters.Add("Ente", System.Data.SqlDbType.VarChar, 100);
		// Valori Parametri
		comando.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356"); 
		comando.Parameters["CodFarm"].Value = database.CheckNull(item.codfarm,"-1232356"); 
		comando.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio,"-1232356"); 
		comando.Parameters["DataFine"].Value = database.CheckNull(item.datafine,"-1232356"); 
		comando.Parameters["QuantMax"].Value = database.CheckNull(item.quantmax,"-1232356"); 
		comando.Parameters["QuantPresc"].Value = database.CheckNull(item.quantpresc,"-1232356"); 
		comando.Parameters["Protocollo"].Value = database.CheckNull(item.protocollo,"-1232356"); 
        // The author comes from Global.CodiceMedicoLogin on every insert, not from item.
        comando.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		comando.Parameters["Ente"].Value = database.CheckNull(item.ente,"-1232356"); 
        
		return (database.Execute(ref comando) != 0);
    }
    // Fine inserisci
	
    /// <summary>
	/// Modifica  un RegistroASL
	/// </summary>
	///<param name="item">Item RegistroASL</param>
   private bool modifica( dati_RegistroASL item)
    {
		// Only DataFine, QuantMax, QuantPresc, Protocollo and Ente are rewritten; the three key
		// columns sit in WHERE, so changing the start date on an item and saving it inserts a new
		// row instead of moving the old one.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"update [RegistroASL] SET 
				[DataFine] = @DataFine, [QuantMax] = @QuantMax, [QuantPresc] = @QuantPresc, [Protocollo] = @Protocollo, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Ente] = @Ente, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [CodFarm] = @CodFarm AND [DataInizio] = @DataInizio");
		// Parametri
		comando.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		comando.Parameters.Add("CodFarm", System.Data.SqlDbType.VarChar, 9);
		comando.Parameters.Add("DataInizio", System.Data.SqlDbType.DateTime, 16);
		comando.Parameters.Add("DataFine", System.Data.SqlDbType.DateTime, 16);
		comando.Parameters.Add("QuantMax", System.Data.SqlDbType.Int, 4);
		comando.Parameters.Add("QuantPresc", System.Data.SqlDbType.Int, 4);
		comando.Parameters.Add("Protocollo", System.Data.SqlDbType.VarChar, 10);
		comando.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		comando.Parameters.Add("Ente", System.Data.SqlDbType.VarChar, 100);
		// Valori Parametri
		comando.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356"); 
		comando.Parameters["CodFarm"].Value = database.CheckNull(item.codfarm,"-1232356"); 
		comando.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio,"-1232356"); 
		comando.Parameters["DataFine"].Value = database.CheckNull(item.datafine,"-1232356"); 
		comando.Parameters["QuantMax"].Value = database.CheckNull(item.quantmax,"-1232356"); 
		comando.Parameters["QuantPresc"].Value = database.CheckNull(item.quantpresc,"-1232356"); 
		comando.Parameters["Protocollo"].Value = database.CheckNull(item.protocollo,"-1232356"); 
        // Each update replaces USER_UPDATE with the current login.
        comando.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		comando.Parameters["Ente"].Value = database.CheckNull(item.ente,"-1232356"); 
        
		return (database.Execute(ref comando) != 0);
    }
    // Fine modifica
    
    /// <summary>
    /// Trasforma System.Data.DataRow in un oggetto dati_RegistroASL
    /// </summary>
    private dati_RegistroASL drToDataField( DataRow dr)
    {
		// Codice, CodFarm, Protocollo and Ente are read with ToString, so NULL becomes an empty
		// string; NULL dates keep DateTime.MinValue (year 1) and NULL quantities keep 0.
		dati_RegistroASL item = new dati_RegistroASL();
		// Codice
		item.codice = dr["Codice"].ToString();
		// CodFarm
		item.codfarm = dr["CodFarm"].ToString();
		// DataInizio
		if (dr["DataInizio"] != DBNull.Value)
			item.datainizio = Convert.ToDateTime(dr["DataInizio"]);
		// DataFine
		if (dr["DataFine"] != DBNull.Value)
			item.datafine = Convert.ToDateTime(dr["DataFine"]);
		// QuantMax
		if (dr["QuantMax"] != DBNull.Value)
			item.quantmax = Convert.ToInt32(dr["QuantMax"]);
		// QuantPresc
		if (dr["QuantPresc"] != DBNull.Value)
			item.quantpresc = Convert.ToInt32(dr["QuantPresc"]);
		// Protocollo
		item.protocollo = dr["Protocollo"].ToString();
		// Ente
		item.ente = dr["Ente"].ToString();
		return item;
    }
    // fine drToDataField
	
    /// <summary>
	/// Salva o Modifica RegistroASL
	/// </summary>
	///<param name="item">Item RegistroASL</param>
	protected bool base_Salva(dati_RegistroASL item)
	{
		// Validation happens before any database call; a false here means nothing was read or
		// written.
		if (!item.IsValid())
		{
			return false;
		}
		else
		{
			// The lookup needs all three key parts. Example: an item matching a stored Codice and
			// CodFarm but with a later DataInizio finds no row and is inserted alongside the old
			// one; the same three values as a stored row go to modifica.
			if (base_getItem(item.codice, item.codfarm, item.datainizio) == null)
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
