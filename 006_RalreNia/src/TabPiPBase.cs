/*
 * Gives subclasses insert, read, update and delete operations on the TabPiP table, whose rows are
 * identified by the integer ID together with Codice. The database helper runs each SqlCommand, and
 * drToDataField maps each returned row into a dati_TabPiP. base_Salva validates an item, looks up
 * its ID and Codice pair with base_getItem, then calls inserisci or modifica. Rows carry two
 * floating-point amounts, Prezzo and Costo, and a bit column, FlagStampa, that maps to a bool.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

public abstract class TabPiPBase
{
    /// <summary>
    /// Arguments come ID first, then Codice, the reverse of the Codice-first keys used for TabDRG
    /// and TabPat.
    /// </summary>
    protected bool base_elimina(int id, string codice)
    {
		SqlCommand cmd = new SqlCommand(@"delete from [TabPiP] 
				WHERE [ID] = @ID AND [Codice] = @Codice");
        cmd.Parameters.Add("ID",SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		
        cmd.Parameters["ID"].Value = id;
		cmd.Parameters["Codice"].Value = codice;
        return database.Execute(ref cmd) != 0;	
	}
	
    /// <summary>
    /// Returns the first row matching both ID and Codice, or null when none does; base_Salva
    /// branches on that null.
    /// </summary>
    protected dati_TabPiP base_getItem(int id, string codice)
    {
		SqlCommand cmd = new SqlCommand(@"select * from [TabPiP] 
				WHERE [ID] = @ID AND [Codice] = @Codice");
        cmd.Parameters.Add("ID",SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		
        cmd.Parameters["ID"].Value = id;
		cmd.Parameters["Codice"].Value = codice;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_TabPiP item = null; 
		if (dt.Rows.Count > 0) 
		{ 
			item = drToDataField(dt.Rows[0]);
		}
		return item;
    }
 
    /// <summary>
    /// Filtering is by Codice alone, so one code can return several rows with different IDs.
    /// </summary>
    protected List<dati_TabPiP> base_getList(string codice)
    {			
				
		SqlCommand cmd = new SqlCommand(@"select * from [TabPiP] 
				WHERE 1=1 ");	
		
		// A null, empty or "-1" codice leaves the WHERE 1=1 query unfiltered, returning every
		// TabPiP row.
		if((codice != null) && !(codice.ToString() == "") && !(codice.ToString() == "-1"))
		 {			
			// The value stays a parameter and must equal Codice, so "12" matches only the code
			// "12".
			cmd.CommandText += " AND [TabPiP].Codice = @codice";			
			cmd.Parameters.Add("codice",SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;			
		}		
		
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_TabPiP> list = new List<dati_TabPiP>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add( drToDataField(dr) );
		}		
		return list;
    }
	
    /// <summary>
    /// ID comes from the item and is inserted explicitly, so the caller supplies it; no generated
    /// value is read back.
    /// </summary>
    private bool inserisci(dati_TabPiP item)
    {
		string strCmd = @"insert into [TabPiP] ([ID], [Codice], [descrizione], [data], [quantita], [Prezzo], [autorizzazione], [Costo], [FlagStampa], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@ID, @Codice, @descrizione, @data, @quantita, @Prezzo, @autorizzazione, @Costo, @FlagStampa, GETDATE(), @USER_UPDATE, GETDATE())";
				 
		
		SqlCommand cmd = new SqlCommand(strCmd);
				
        cmd.Parameters.Add("ID",SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("descrizione",SqlDbType.VarChar, 255);
		cmd.Parameters.Add("data",SqlDbType.DateTime, 16);
		cmd.Parameters.Add("quantita",SqlDbType.Int, 4);
		cmd.Parameters.Add("Prezzo",SqlDbType.Float, 8);
		cmd.Parameters.Add("autorizzazione",SqlDbType.Int, 4);
		cmd.Parameters.Add("Costo",SqlDbType.Float, 8);
		// The Bit parameter receives the item's bool, so true and false are stored as 1 and 0.
		cmd.Parameters.Add("FlagStampa",SqlDbType.Bit, 2);
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar, 6);
		
        
        cmd.Parameters["ID"].Value = database.CheckNull(item.id, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
		cmd.Parameters["data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["quantita"].Value = database.CheckNull(item.quantita, "-1232356");
		cmd.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo, "-1232356");
		cmd.Parameters["autorizzazione"].Value = database.CheckNull(item.autorizzazione, "-1232356");
		cmd.Parameters["Costo"].Value = database.CheckNull(item.costo, "-1232356");
		cmd.Parameters["FlagStampa"].Value = database.CheckNull(item.flagstampa, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		
        return database.Execute(ref cmd) != 0;		
    }
	
    /// <summary>
    /// Overwrites every non-key column, FlagStampa included. ID and Codice only select the row and
    /// are never changed.
    /// </summary>
    private bool modifica(dati_TabPiP item)
    {
		string strCmd =@"update [TabPiP] SET 
				[descrizione] = @descrizione, [data] = @data, [quantita] = @quantita, [Prezzo] = @Prezzo, [autorizzazione] = @autorizzazione, [Costo] = @Costo, [FlagStampa] = @FlagStampa, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [ID] = @ID AND [Codice] = @Codice";
						 
		SqlCommand cmd = new SqlCommand(strCmd);
				
        cmd.Parameters.Add("ID",SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("descrizione",SqlDbType.VarChar, 255);
		cmd.Parameters.Add("data",SqlDbType.DateTime, 16);
		cmd.Parameters.Add("quantita",SqlDbType.Int, 4);
		cmd.Parameters.Add("Prezzo",SqlDbType.Float, 8);
		cmd.Parameters.Add("autorizzazione",SqlDbType.Int, 4);
		cmd.Parameters.Add("Costo",SqlDbType.Float, 8);
		cmd.Parameters.Add("FlagStampa",SqlDbType.Bit, 2);
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar, 6);
		
        cmd.Parameters["ID"].Value = database.CheckNull(item.id, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
		cmd.Parameters["data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["quantita"].Value = database.CheckNull(item.quantita, "-1232356");
		cmd.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo, "-1232356");
		cmd.Parameters["autorizzazione"].Value = database.CheckNull(item.autorizzazione, "-1232356");
		cmd.Parameters["Costo"].Value = database.CheckNull(item.costo, "-1232356");
		cmd.Parameters["FlagStampa"].Value = database.CheckNull(item.flagstampa, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		
        return database.Execute(ref cmd) != 0;
    }
	
    /// <summary>
    /// Every non-string column is guarded against DBNull. A null FlagStampa reads as false, a null
    /// Prezzo or Costo as 0.0, and a null ID as 0, which base_IsValid then rejects. descrizione and
    /// Codice become empty strings when null.
    /// </summary>
    private dati_TabPiP drToDataField(DataRow dr)
    {
        dati_TabPiP item = new dati_TabPiP();
        if (dr["ID"] != DBNull.Value)
        {
            item.id = Convert.ToInt32(dr["ID"]);
        }
		item.codice = dr["Codice"].ToString();
		item.descrizione = dr["descrizione"].ToString();
		if (dr["data"] != DBNull.Value)
        {
            item.data = Convert.ToDateTime(dr["data"]);
        }
		if (dr["quantita"] != DBNull.Value)
        {
            item.quantita = Convert.ToInt32(dr["quantita"]);
        }
		if (dr["Prezzo"] != DBNull.Value)
        {
            item.prezzo = Convert.ToDouble(dr["Prezzo"]);
        }
		if (dr["autorizzazione"] != DBNull.Value)
        {
            item.autorizzazione = Convert.ToInt32(dr["autorizzazione"]);
        }
		if (dr["Costo"] != DBNull.Value)
        {
            item.costo = Convert.ToDouble(dr["Costo"]);
        }
		if (dr["FlagStampa"] != DBNull.Value)
        {
            item.flagstampa = Convert.ToBoolean(dr["FlagStampa"]);
        }
		return item;
    }
	
    /// <summary>
    /// For id 15 and codice "C3", a row returned by base_getItem routes the item to modifica; a
    /// null result routes it to inserisci with that same ID. An invalid item returns false before
    /// any lookup.
    /// </summary>
    protected bool base_Salva(dati_TabPiP item)
    {
	
		if (!item.IsValid()) { return false; }
		
		if (this.base_getItem(item.id, item.codice) == null)
		{
			return this.inserisci(item);			
		}
		else
		{
			return this.modifica(item);
		}
    }
	
}

/// <summary>
/// The properties are virtual auto-properties. Value-type ones hold 0, 0.0, false or DateTime's
/// default until set, and base_IsValid treats a 0 id as missing.
/// </summary>
public abstract class dati_TabPiPBase
{
    public virtual int id {get;set;}
	public virtual string codice {get;set;}
	public virtual string descrizione {get;set;}
	public virtual DateTime data {get;set;}
	public virtual int quantita {get;set;}
	public virtual double prezzo {get;set;}
	public virtual int autorizzazione {get;set;}
	public virtual double costo {get;set;}
	public virtual Boolean flagstampa {get;set;}

	/// <summary>
	/// Rejects a zero id or an empty codice. descrizione, data, quantita, prezzo, autorizzazione
	/// and costo are not checked, so an item whose data is still DateTime's default passes.
	/// </summary>
	protected bool base_IsValid()
	{
		if ( 
			( id == 0 ) ||
			string.IsNullOrEmpty( Convert.ToString( codice ) ) ||
			string.IsNullOrEmpty( Convert.ToString( flagstampa ) ) 
			)
		{
			return false;
		}
		return true;
	}	
}
