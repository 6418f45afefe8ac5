/*
 * Gives subclasses insert, read, update and delete operations on the TabPat table, where a row is
 * identified by Codice together with the integer cont. Reads pass through drToDataField to build
 * dati_TabPat objects. base_Salva validates an item, probes its key with base_getItem, and then
 * inserts or updates. Every field except cont is a string, including data. modifica binds each
 * value through database.CheckNull, just as inserisci does.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

public abstract class TabPatBase
{
    /// <summary>
    /// Removes the row whose Codice and cont both match; returns true only when database.Execute
    /// returns nonzero.
    /// </summary>
    protected bool base_elimina(string codice, int cont)
    {
		SqlCommand cmd = new SqlCommand(@"delete from [TabPat] 
				WHERE [Codice] = @Codice AND [cont] = @cont");
        cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("cont",SqlDbType.Int, 4);
		
        cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["cont"].Value = cont;
        return database.Execute(ref cmd) != 0;	
	}
	
    /// <summary>
    /// Returns null when no row has this Codice and cont pair; otherwise it maps the first returned
    /// row.
    /// </summary>
    protected dati_TabPat base_getItem(string codice, int cont)
    {
		SqlCommand cmd = new SqlCommand(@"select * from [TabPat] 
				WHERE [Codice] = @Codice AND [cont] = @cont");
        cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("cont",SqlDbType.Int, 4);
		
        cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["cont"].Value = cont;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_TabPat item = null; 
		if (dt.Rows.Count > 0) 
		{ 
			item = drToDataField(dt.Rows[0]);
		}
		return item;
    }
 
    protected List<dati_TabPat> base_getList(string codice)
    {			
				
		// The WHERE 1=1 base lets the optional Codice condition be appended with AND.
		SqlCommand cmd = new SqlCommand(@"select * from [TabPat] 
				WHERE 1=1 ");	
		
		// A null, empty or "-1" codice skips the filter, and the whole TabPat table is returned.
		if((codice != null) && !(codice.ToString() == "") && !(codice.ToString() == "-1"))
		 {			
			// This is equality, not a substring match, so a short code cannot pull in other patients'
			// rows.
			cmd.CommandText += " AND [TabPat].Codice = @codice";			
			cmd.Parameters.Add("codice",SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;			
		}		
		
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_TabPat> list = new List<dati_TabPat>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add( drToDataField(dr) );
		}		
		return list;
    }
	
    /// <summary>
    /// cont is written straight from the item, so the caller chooses it; nothing here computes the
    /// next number for a Codice.
    /// </summary>
    private bool inserisci(dati_TabPat item)
    {
		string strCmd = @"insert into [TabPat] ([Codice], [Data], [Pat], [cont], [Nota], [TIME_UPDATE], [USER_UPDATE], [GradoParentela], [TIME_SINC])
				  VALUES (@Codice, @Data, @Pat, @cont, @Nota, GETDATE(), @USER_UPDATE, @GradoParentela, GETDATE())";
				 
		
		SqlCommand cmd = new SqlCommand(strCmd);
				
        cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Data",SqlDbType.VarChar, 4);
		cmd.Parameters.Add("Pat",SqlDbType.VarChar, 10);
		cmd.Parameters.Add("cont",SqlDbType.Int, 4);
		cmd.Parameters.Add("Nota",SqlDbType.VarChar, Int32.MaxValue);
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar, 6);
		cmd.Parameters.Add("GradoParentela",SqlDbType.VarChar, 255);
		
        
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["Pat"].Value = database.CheckNull(item.pat, "-1232356");
		cmd.Parameters["cont"].Value = database.CheckNull(item.cont, "-1232356");
		cmd.Parameters["Nota"].Value = database.CheckNull(item.nota, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["GradoParentela"].Value = database.CheckNull(item.gradoparentela, "-1232356");
		
        return database.Execute(ref cmd) != 0;		
    }
	
    /// <summary>
    /// Rewrites Data, Pat, Nota and GradoParentela of the row keyed by Codice and cont. Those two
    /// key columns are bound but used only in the WHERE clause.
    /// </summary>
    private bool modifica(dati_TabPat item)
    {
		string strCmd =@"update [TabPat] SET 
				[Data] = @Data, [Pat] = @Pat, [Nota] = @Nota, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [GradoParentela] = @GradoParentela, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [cont] = @cont";
						 
		SqlCommand cmd = new SqlCommand(strCmd);
				
        cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Data",SqlDbType.VarChar, 4);
		cmd.Parameters.Add("Pat",SqlDbType.VarChar, 10);
		cmd.Parameters.Add("cont",SqlDbType.Int, 4);
		cmd.Parameters.Add("Nota",SqlDbType.VarChar, Int32.MaxValue);
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar, 6);
		cmd.Parameters.Add("GradoParentela",SqlDbType.VarChar, 255);
		
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["Pat"].Value = database.CheckNull(item.pat, "-1232356");
		cmd.Parameters["cont"].Value = database.CheckNull(item.cont, "-1232356");
		cmd.Parameters["Nota"].Value = database.CheckNull(item.nota, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["GradoParentela"].Value = database.CheckNull(item.gradoparentela, "-1232356");
		
        return database.Execute(ref cmd) != 0;
    }
	
    /// <summary>
    /// Only cont is guarded against DBNull, and a null cont leaves it at 0, which base_IsValid
    /// rejects. Every other column is read with ToString, so nulls become empty strings, and a null
    /// Data or Pat also makes the item invalid on save.
    /// </summary>
    private dati_TabPat drToDataField(DataRow dr)
    {
        dati_TabPat item = new dati_TabPat();
        item.codice = dr["Codice"].ToString();
		item.data = dr["Data"].ToString();
		item.pat = dr["Pat"].ToString();
		if (dr["cont"] != DBNull.Value)
        {
            item.cont = Convert.ToInt32(dr["cont"]);
        }
		item.nota = dr["Nota"].ToString();
		item.gradoparentela = dr["GradoParentela"].ToString();
		return item;
    }
	
    /// <summary>
    /// Invalid items return false with no query run. For Codice "B7" and cont 2, an existing row
    /// sends the item to modifica; otherwise it goes to inserisci.
    /// </summary>
    protected bool base_Salva(dati_TabPat item)
    {
	
		if (!item.IsValid()) { return false; }
		
		if (this.base_getItem(item.codice, item.cont) == null)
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
/// data is a string here, so base_IsValid can check it only for emptiness, not as a date.
/// </summary>
public abstract class dati_TabPatBase
{
    public virtual string codice {get;set;}
	public virtual string data {get;set;}
	public virtual string pat {get;set;}
	public virtual int cont {get;set;}
	public virtual string nota {get;set;}
	public virtual string gradoparentela {get;set;}

	/// <summary>
	/// Requires a non-empty codice, data and pat and a nonzero cont; nota and gradoparentela may be
	/// empty.
	/// </summary>
	protected bool base_IsValid()
	{
		if ( 
			string.IsNullOrEmpty( Convert.ToString( codice ) ) ||
			string.IsNullOrEmpty( Convert.ToString( data ) ) ||
			string.IsNullOrEmpty( Convert.ToString( pat ) ) ||
			( cont == 0 ) 
			)
		{
			return false;
		}
		return true;
	}	
}
