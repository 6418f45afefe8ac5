/*
 * Gives subclasses insert, read, update and delete access to rows of the TabDRG table, where a row
 * is identified by Codice together with CodDRGPaz. Each statement is a SqlCommand run through the
 * database helper, and any values travel as parameters. Reads come back as a DataTable that
 * drToDataField turns into dati_TabDRG objects one row at a time. base_Salva ties the private
 * writers together: it validates the item, looks up its key with base_getItem, then calls
 * inserisci when no row exists and modifica when one does. Both writers set TIME_UPDATE and
 * TIME_SINC from the server clock and USER_UPDATE from Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// The class is abstract and its entry points are protected, so callers reach these operations only
/// through a subclass that exposes them.
/// </summary>
public abstract class TabDRGBase
{
    /// <summary>
    /// Deletes the row matching both key parts and returns true only when database.Execute returns
    /// a nonzero result.
    /// </summary>
    protected bool base_elimina(string codice, int coddrgpaz)
    {
		SqlCommand cmd = new SqlCommand(@"delete from [TabDRG] 
				WHERE [Codice] = @Codice AND [CodDRGPaz] = @CodDRGPaz");
        cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("CodDRGPaz",SqlDbType.Int, 4);
		
        cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["CodDRGPaz"].Value = coddrgpaz;
        return database.Execute(ref cmd) != 0;	
	}
	
    /// <summary>
    /// Returns the first row matching both key parts as a dati_TabDRG, or null when none matches;
    /// base_Salva uses that null to choose between insert and update.
    /// </summary>
    protected dati_TabDRG base_getItem(string codice, int coddrgpaz)
    {
		SqlCommand cmd = new SqlCommand(@"select * from [TabDRG] 
				WHERE [Codice] = @Codice AND [CodDRGPaz] = @CodDRGPaz");
        cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("CodDRGPaz",SqlDbType.Int, 4);
		
        cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["CodDRGPaz"].Value = coddrgpaz;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_TabDRG item = null; 
		if (dt.Rows.Count > 0) 
		{ 
			item = drToDataField(dt.Rows[0]);
		}
		return item;
    }
 
    protected List<dati_TabDRG> base_getList(string codice)
    {			
				
		// WHERE 1=1 lets the optional condition below be appended with a plain AND, whether or not
		// it is added.
		SqlCommand cmd = new SqlCommand(@"select * from [TabDRG] 
				WHERE 1=1 ");	
		
		// A null, empty or "-1" codice adds no filter, so the query returns every row of TabDRG.
		if((codice != null) && !(codice.ToString() == "") && !(codice.ToString() == "-1"))
		 {			
			// This is an exact match, so "12" does not find "A12B". The value goes in as a
			// parameter.
			cmd.CommandText += " AND [TabDRG].Codice = @codice";			
			cmd.Parameters.Add("codice",SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;			
		}		
		
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		// No ORDER BY is set, so the list keeps whatever row order the database returns.
		List<dati_TabDRG> list = new List<dati_TabDRG>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add( drToDataField(dr) );
		}		
		return list;
    }
	
    /// <summary>
    /// Writes a new row with all ten data columns; each item value passes through
    /// database.CheckNull with the same second argument before binding.
    /// </summary>
    private bool inserisci(dati_TabDRG item)
    {
		string strCmd = @"insert into [TabDRG] ([Codice], [CodDRGPaz], [CodDRG], [DescDRG], [TipoDRG], [Presidio], [Data], [Durata], [Prezzo], [Diagnosi], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @CodDRGPaz, @CodDRG, @DescDRG, @TipoDRG, @Presidio, @Data, @Durata, @Prezzo, @Diagnosi, GETDATE(), @USER_UPDATE, GETDATE())";
				 
		
		SqlCommand cmd = new SqlCommand(strCmd);
				
        cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("CodDRGPaz",SqlDbType.Int, 4);
		cmd.Parameters.Add("CodDRG",SqlDbType.Int, 4);
		cmd.Parameters.Add("DescDRG",SqlDbType.VarChar, 255);
		cmd.Parameters.Add("TipoDRG",SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Presidio",SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Data",SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Durata",SqlDbType.Int, 4);
		cmd.Parameters.Add("Prezzo",SqlDbType.Float, 8);
		cmd.Parameters.Add("Diagnosi",SqlDbType.VarChar, 255);
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar, 6);
		
        
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["CodDRGPaz"].Value = database.CheckNull(item.coddrgpaz, "-1232356");
		cmd.Parameters["CodDRG"].Value = database.CheckNull(item.coddrg, "-1232356");
		cmd.Parameters["DescDRG"].Value = database.CheckNull(item.descdrg, "-1232356");
		cmd.Parameters["TipoDRG"].Value = database.CheckNull(item.tipodrg, "-1232356");
		cmd.Parameters["Presidio"].Value = database.CheckNull(item.presidio, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["Durata"].Value = database.CheckNull(item.durata, "-1232356");
		cmd.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo, "-1232356");
		cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		// The author column is filled from Global.CodiceMedicoLogin at save time, not from the
		// item.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		
        return database.Execute(ref cmd) != 0;		
    }
	
    /// <summary>
    /// Overwrites every non-key column of the row identified by Codice and CodDRGPaz. The key
    /// columns appear only in the WHERE clause, so this method never moves a row to a new key.
    /// </summary>
    private bool modifica(dati_TabDRG item)
    {
		string strCmd =@"update [TabDRG] SET 
				[CodDRG] = @CodDRG, [DescDRG] = @DescDRG, [TipoDRG] = @TipoDRG, [Presidio] = @Presidio, [Data] = @Data, [Durata] = @Durata, [Prezzo] = @Prezzo, [Diagnosi] = @Diagnosi, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [CodDRGPaz] = @CodDRGPaz";
						 
		SqlCommand cmd = new SqlCommand(strCmd);
				
        cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("CodDRGPaz",SqlDbType.Int, 4);
		cmd.Parameters.Add("CodDRG",SqlDbType.Int, 4);
		cmd.Parameters.Add("DescDRG",SqlDbType.VarChar, 255);
		cmd.Parameters.Add("TipoDRG",SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Presidio",SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Data",SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Durata",SqlDbType.Int, 4);
		cmd.Parameters.Add("Prezzo",SqlDbType.Float, 8);
		cmd.Parameters.Add("Diagnosi",SqlDbType.VarChar, 255);
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar, 6);
		
        // Only TipoDRG and Presidio go through database.CheckNull here; the other item values are
        // bound as they are.
        cmd.Parameters["Codice"].Value = item.codice;
		cmd.Parameters["CodDRGPaz"].Value = item.coddrgpaz;
		cmd.Parameters["CodDRG"].Value = item.coddrg;
		cmd.Parameters["DescDRG"].Value = item.descdrg;
		cmd.Parameters["TipoDRG"].Value = database.CheckNull(item.tipodrg, "-1232356");
		cmd.Parameters["Presidio"].Value = database.CheckNull(item.presidio, "-1232356");
		cmd.Parameters["Data"].Value = item.data;
		cmd.Parameters["Durata"].Value = item.durata;
		cmd.Parameters["Prezzo"].Value = item.prezzo;
		cmd.Parameters["Diagnosi"].Value = item.diagnosi;
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		
        return database.Execute(ref cmd) != 0;
    }
	
    /// <summary>
    /// Copies one DataRow into a new dati_TabDRG. Numeric and date columns are read only when not
    /// DBNull. A null CodDRG therefore leaves coddrg at 0, and a null Data leaves data at
    /// DateTime's default, whose Year is 1. Either value makes base_IsValid fail if the item is
    /// saved back. String columns use ToString, which turns DBNull into an empty string.
    /// </summary>
    private dati_TabDRG drToDataField(DataRow dr)
    {
        dati_TabDRG item = new dati_TabDRG();
        item.codice = dr["Codice"].ToString();
		if (dr["CodDRGPaz"] != DBNull.Value)
        {
            item.coddrgpaz = Convert.ToInt32(dr["CodDRGPaz"]);
        }
		if (dr["CodDRG"] != DBNull.Value)
        {
            item.coddrg = Convert.ToInt32(dr["CodDRG"]);
        }
		item.descdrg = dr["DescDRG"].ToString();
		item.tipodrg = dr["TipoDRG"].ToString();
		item.presidio = dr["Presidio"].ToString();
		if (dr["Data"] != DBNull.Value)
        {
            item.data = Convert.ToDateTime(dr["Data"]);
        }
		if (dr["Durata"] != DBNull.Value)
        {
            item.durata = Convert.ToInt32(dr["Durata"]);
        }
		if (dr["Prezzo"] != DBNull.Value)
        {
            item.prezzo = Convert.ToDouble(dr["Prezzo"]);
        }
		item.diagnosi = dr["Diagnosi"].ToString();
		return item;
    }
	
    /// <summary>
    /// Returns false without a query when IsValid fails. Otherwise one lookup decides the write.
    /// For codice "A1" and coddrgpaz 3, an existing row with that pair sends the item to modifica,
    /// and no such row sends it to inserisci.
    /// </summary>
    protected bool base_Salva(dati_TabDRG item)
    {
	
		if (!item.IsValid()) { return false; }
		
		if (this.base_getItem(item.codice, item.coddrgpaz) == null)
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
/// Holds one TabDRG row's values. Every property is virtual, so a subclass can override it, and
/// base_IsValid gives that subclass the shared required-field check.
/// </summary>
public abstract class dati_TabDRGBase
{
    public virtual string codice {get;set;}
	public virtual int coddrgpaz {get;set;}
	public virtual int coddrg {get;set;}
	public virtual string descdrg {get;set;}
	public virtual string tipodrg {get;set;}
	public virtual string presidio {get;set;}
	public virtual DateTime data {get;set;}
	public virtual int durata {get;set;}
	public virtual double prezzo {get;set;}
	public virtual string diagnosi {get;set;}

	/// <summary>
	/// Requires a non-empty codice, descdrg and diagnosi, a nonzero coddrgpaz and coddrg, and a
	/// data whose Year is not 1, the year of an unassigned DateTime. tipodrg, presidio, durata and
	/// prezzo are not checked, so 0 or an empty string there still passes.
	/// </summary>
	protected bool base_IsValid()
	{
		if ( 
			string.IsNullOrEmpty( Convert.ToString( codice ) ) ||
			( coddrgpaz == 0 ) ||
			( coddrg == 0 ) ||
			string.IsNullOrEmpty( Convert.ToString( descdrg ) ) ||
			( data.Year == 1 ) ||
			string.IsNullOrEmpty( Convert.ToString( diagnosi ) ) 
			)
		{
			return false;
		}
		return true;
	}	
}
