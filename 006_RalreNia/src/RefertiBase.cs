/*
 * Loads and saves rows of the Referti table, whose key is the pair Codice (int) and MedPresc (up
 * to 7 characters). Each method builds a parameterized SqlCommand for the database helper, and
 * drToDataField turns result rows into dati_Referti items. base_getList can narrow the read to one
 * Codice; base_Salva checks the item, looks up the key pair, and then inserts or updates. Writes
 * take the time stamps from the server and the author from Global.CodiceMedicoLogin.
 */
#region Using
using System;
using System.Data;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Xml.Serialization;
#endregion
public abstract class RefertiBase
{
#region Metodi Base
	
    /// <summary>
	/// Elimina dalla tabella Referti
	/// </summary>
	///<param name="codice">Parte della chiave primaria</param>
	///<param name="medpresc">Parte della chiave primaria</param>
    protected bool base_elimina(Int32 codice, String medpresc)
    {
		// Both key parts must match; a row with the same Codice under another MedPresc is left
		// alone.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"delete from [Referti] 
				WHERE [Codice] = @Codice AND [MedPresc] = @MedPresc");
		// Parametri
		comando.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
		comando.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar, 7);
		// Valori Parametri
		comando.Parameters["Codice"].Value = codice; 
		comando.Parameters["MedPresc"].Value = medpresc; 


        // Success means database.Execute returned something other than zero.
        return (database.Execute(ref comando) != 0);
    }
    // Fine elimina
    
    /// <summary>
	/// Ritorna un Referti in base ai parametri passati
	/// </summary>
	///<param name="codice">Parte della chiave primaria</param>
	///<param name="medpresc">Parte della chiave primaria</param>
    protected dati_Referti base_getItem(Int32 codice, String medpresc)
    {
        System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"select * from [Referti] 
				WHERE [Codice] = @Codice AND [MedPresc] = @MedPresc");
		// Parametri
		comando.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
		comando.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar, 7);
		// Valori Parametri
		comando.Parameters["Codice"].Value = codice; 
		comando.Parameters["MedPresc"].Value = medpresc; 

        System.Data.DataTable tabella = database.getDataTableFromCmd(ref comando);
		dati_Referti item = null;
		// Only the first row is mapped, and no match yields null; base_Salva uses that null to
		// choose an insert.
		if (tabella.Rows.Count > 0)
		{
			item = drToDataField(tabella.Rows[0]);
		}
		return item;
    }
    // Fine get item

    /// <summary>
	/// Ritorna una lista di dati_Referti
	/// </summary>
    protected List<dati_Referti> base_getList(Int32 codice)
    {
        System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"select * from [Referti] 
				WHERE 1=1 ");
        // Any codice other than -1 adds an exact filter on Codice. Example: codice 42 appends AND
        // [Referti].Codice = @codice with 42 bound; codice -1 keeps only WHERE 1=1 and returns
        // every report.
        if (codice.ToString() != "" && codice.ToString() != "-1") 
        {
            // The base WHERE 1=1 is what lets this clause begin with AND.
            comando.CommandText += " AND [Referti].Codice = @codice";
            comando.Parameters.Add("codice", System.Data.SqlDbType.Int, 4);
            comando.Parameters["codice"].Value = codice; 
        }
        // Because only Codice is filtered, the list can hold several reports with the same Codice
        // and different MedPresc values.
        System.Data.DataTable tabella = database.getDataTableFromCmd(ref comando);
        List<dati_Referti> lista = new List<dati_Referti>();
        // Rows are added in the order the DataTable holds them; no rows gives an empty list.
        foreach (System.Data.DataRow dr in tabella.Rows)
        {
            lista.Add(drToDataField(dr));
        }
        return lista;
    }
    // Fine getList
	
    /// <summary>
	/// Inserisce un Referti
	/// </summary>
	///<param name="item">Item Referti</param>
  private bool inserisci(dati_Referti item)
    {
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"insert into [Referti] ([Codice], [DataReg], [DataEff], [Ospedale], [Referto], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [Esito], [TIME_SINC])
				  VALUES (@Codice, @DataReg, @DataEff, @Ospedale, @Referto, @MedPresc, GETDATE(), @USER_UPDATE, @Esito, GETDATE())");
		// Parametri
		comando.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
		comando.Parameters.Add("DataReg", System.Data.SqlDbType.DateTime, 16);
		comando.Parameters.Add("DataEff", System.Data.SqlDbType.DateTime, 16);
		comando.Parameters.Add("Ospedale", System.Data.SqlDbType.VarChar, 50);
		// Referto is the one text column without a fixed width, so its parameter is declared with
		// size Int32.MaxValue, while the other VarChar parameters cap at 1 to 50 characters and
		// SqlClient cuts longer strings to those sizes.
		comando.Parameters.Add("Referto", System.Data.SqlDbType.VarChar, Int32.MaxValue);
		comando.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar, 7);
		comando.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		comando.Parameters.Add("Esito", System.Data.SqlDbType.VarChar, 1);
		// Valori Parametri
		comando.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356"); 
		comando.Parameters["DataReg"].Value = database.CheckNull(item.datareg,"-1232356"); 
		comando.Parameters["DataEff"].Value = database.CheckNull(item.dataeff,"-1232356"); 
		comando.Parameters["Ospedale"].Value = database.CheckNull(item.ospedale,"-1232356"); 
		comando.Parameters["Referto"].Value = database.CheckNull(item.referto,"-1232356"); 
		comando.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc,"-1232356"); 
        // The author is always the current login, never a value from item.
        comando.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		comando.Parameters["Esito"].Value = database.CheckNull(item.esito,"-1232356"); 
        
		return (database.Execute(ref comando) != 0);
    }
    // Fine inserisci
	
    /// <summary>
	/// Modifica  un Referti
	/// </summary>
	///<param name="item">Item Referti</param>
   private bool modifica( dati_Referti item)
    {
		// Codice and MedPresc appear only in WHERE, so an update can change DataReg, DataEff,
		// Ospedale, Referto and Esito but never the key.
		System.Data.SqlClient.SqlCommand comando = new System.Data.SqlClient.SqlCommand(@"update [Referti] SET 
				[DataReg] = @DataReg, [DataEff] = @DataEff, [Ospedale] = @Ospedale, [Referto] = @Referto, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Esito] = @Esito, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [MedPresc] = @MedPresc");
		// Parametri
		comando.Parameters.Add("Codice", System.Data.SqlDbType.Int, 4);
		comando.Parameters.Add("DataReg", System.Data.SqlDbType.DateTime, 16);
		comando.Parameters.Add("DataEff", System.Data.SqlDbType.DateTime, 16);
		comando.Parameters.Add("Ospedale", System.Data.SqlDbType.VarChar, 50);
		comando.Parameters.Add("Referto", System.Data.SqlDbType.VarChar, Int32.MaxValue);
		comando.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar, 7);
		comando.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		comando.Parameters.Add("Esito", System.Data.SqlDbType.VarChar, 1);
		// Valori Parametri
		comando.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356"); 
		comando.Parameters["DataReg"].Value = database.CheckNull(item.datareg,"-1232356"); 
		comando.Parameters["DataEff"].Value = database.CheckNull(item.dataeff,"-1232356"); 
		comando.Parameters["Ospedale"].Value = database.CheckNull(item.ospedale,"-1232356"); 
		comando.Parameters["Referto"].Value = database.CheckNull(item.referto,"-1232356"); 
		comando.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc,"-1232356"); 
        comando.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		comando.Parameters["Esito"].Value = database.CheckNull(item.esito,"-1232356"); 
        
		return (database.Execute(ref comando) != 0);
    }
    // Fine modifica
    
    /// <summary>
    /// Trasforma System.Data.DataRow in un oggetto dati_Referti
    /// </summary>
    private dati_Referti drToDataField( DataRow dr)
    {
		// A NULL Codice leaves codice at 0 and NULL dates leave DateTime.MinValue; the string
		// columns use ToString, so NULL reads back as an empty string.
		dati_Referti item = new dati_Referti();
		// Codice
		if (dr["Codice"] != DBNull.Value)
			item.codice = Convert.ToInt32(dr["Codice"]);
		// DataReg
		if (dr["DataReg"] != DBNull.Value)
			item.datareg = Convert.ToDateTime(dr["DataReg"]);
		// DataEff
		if (dr["DataEff"] != DBNull.Value)
			item.dataeff = Convert.ToDateTime(dr["DataEff"]);
		// Ospedale
		item.ospedale = dr["Ospedale"].ToString();
		// Referto
		item.referto = dr["Referto"].ToString();
		// MedPresc
		item.medpresc = dr["MedPresc"].ToString();
		// Esito
		item.esito = dr["Esito"].ToString();
		return item;
    }
    // fine drToDataField
	
    /// <summary>
	/// Salva o Modifica Referti
	/// </summary>
	///<param name="item">Item Referti</param>
	protected bool base_Salva(dati_Referti item)
	{
		// An item that fails IsValid returns false before any query runs.
		if (!item.IsValid())
		{
			return false;
		}
		else
		{
			// The lookup uses both key parts. Example: codice 42 with medpresc A finds a row and
			// updates it, while codice 42 with medpresc B finds none and inserts a second report.
			if (base_getItem(item.codice, item.medpresc) == null)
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
