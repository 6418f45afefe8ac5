/*
 * Reads and writes the Tunner table, one row per Codice, each holding an FF text value and two
 * float heights. Selects map rows to dati_Tunner through drToDataField. base_Salva checks
 * validity, looks the code up, and then calls inserisci or modifica. Both write paths send every
 * item field through database.CheckNull and stamp USER_UPDATE and the server timestamps.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using DordaLix;

public abstract class TunnerBase
{
	/// <summary>
	/// Deletes by code and returns true only on a nonzero Execute result.
	/// </summary>
	protected bool base_elimina(string codice)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [Tunner] 
				WHERE [Codice] = @Codice");
		
        cmd.Parameters.Add( "Codice", SqlDbType.VarChar, 16);

        cmd.Parameters["Codice"].Value = codice;

        return database.Execute(ref cmd) != 0;
    }
	
	/// <summary>
	/// Returns null when the code is absent, which base_Salva treats as a new row.
	/// </summary>
	protected dati_Tunner base_getItem(string codice)
	{
        SqlCommand cmd = new SqlCommand(@"select * from [Tunner] 
				WHERE [Codice] = @Codice");
		
        cmd.Parameters.Add( "Codice", SqlDbType.VarChar, 16);

        cmd.Parameters["Codice"].Value = codice;

        DataTable dt = database.getDataTableFromCmd(ref cmd);
        
        dati_Tunner item = null;
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
            
        return item;
	}

    protected List<dati_Tunner> base_getList(string codice)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Tunner] 
				WHERE 1=1 ");
        
        // Follows the same filter rules as the other tables: null, empty or "-1" returns every
        // row, and any other value must equal Codice.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            cmd.CommandText += " AND [Tunner].Codice = @codice";

            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);

            cmd.Parameters["codice"].Value = codice;
        }
       
        DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_Tunner> ritorno = new List<dati_Tunner>();

        foreach (DataRow dr in dt.Rows)
        {
            ritorno.Add(drToDataField(dr));
        }

        return ritorno;
    }
    
	/// <summary>
	/// Reached only when base_getItem found no row for the code.
	/// </summary>
	private bool inserisci(dati_Tunner item)
    {
        SqlCommand cmd = new SqlCommand(@"insert into [Tunner] ([Codice], [FF], [AltezzaPadre], [AltezzaMadre], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @FF, @AltezzaPadre, @AltezzaMadre, GETDATE(), @USER_UPDATE, GETDATE())");
        
		cmd.Parameters.Add( "Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add( "FF", SqlDbType.VarChar, 16);
        // The heights are sent as SQL float, matching the double properties they come from.
        cmd.Parameters.Add( "AltezzaPadre", SqlDbType.Float, 8);
        cmd.Parameters.Add( "AltezzaMadre", SqlDbType.Float, 8);
        cmd.Parameters.Add( "USER_UPDATE", SqlDbType.VarChar, 6);

		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["FF"].Value = database.CheckNull(item.ff, "-1232356");
        cmd.Parameters["AltezzaPadre"].Value = database.CheckNull(item.altezzapadre, "-1232356");
        cmd.Parameters["AltezzaMadre"].Value = database.CheckNull(item.altezzamadre, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        return (database.Execute(ref cmd) != 0);
    }
    
	/// <summary>
	/// Unlike the ticket update, every value here goes through CheckNull. Codice appears only in
	/// the WHERE clause, so a save never renames a row; an item with a new code inserts a new row
	/// instead.
	/// </summary>
	private bool modifica(dati_Tunner item)
    {
        SqlCommand cmd = new SqlCommand(@"update [Tunner] SET 
				[FF] = @FF, [AltezzaPadre] = @AltezzaPadre, [AltezzaMadre] = @AltezzaMadre, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice");
		
        cmd.Parameters.Add( "Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add( "FF", SqlDbType.VarChar, 16);
        cmd.Parameters.Add( "AltezzaPadre", SqlDbType.Float, 8);
        cmd.Parameters.Add( "AltezzaMadre", SqlDbType.Float, 8);
        cmd.Parameters.Add( "USER_UPDATE", SqlDbType.VarChar, 6);

		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["FF"].Value = database.CheckNull(item.ff, "-1232356");
        cmd.Parameters["AltezzaPadre"].Value = database.CheckNull(item.altezzapadre, "-1232356");
        cmd.Parameters["AltezzaMadre"].Value = database.CheckNull(item.altezzamadre, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        return (database.Execute(ref cmd) != 0);	
    }
    
	/// <summary>
	/// A NULL height leaves its property at 0.0, and a NULL FF becomes an empty string.
	/// </summary>
	private dati_Tunner drToDataField(DataRow dr)
    {
        dati_Tunner item = new dati_Tunner();
        
        item.codice = dr["Codice"].ToString();
        item.ff = dr["FF"].ToString();
        if (dr["AltezzaPadre"] != DBNull.Value) item.altezzapadre = Convert.ToDouble(dr["AltezzaPadre"]);
        if (dr["AltezzaMadre"] != DBNull.Value) item.altezzamadre = Convert.ToDouble(dr["AltezzaMadre"]);        

        return item;
    }

    /// <summary>
    /// For example, saving codice "T1" when no Tunner row has that code inserts it. Saving it again
    /// updates FF and both heights of that same row.
    /// </summary>
    protected bool base_Salva(dati_Tunner item)
    {
        if (!item.IsValid())
            return false;

        if (base_getItem(item.codice) == null)
            return inserisci(item);

        return modifica(item);
    }


}
