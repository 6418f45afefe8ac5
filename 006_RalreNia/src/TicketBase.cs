/*
 * Reads and writes rows of the Ticket table through the shared database helper, identifying each
 * row by the three columns Codice, Scadenza and CodEse taken together. base_getItem and
 * base_getList run select queries and turn each DataRow into a dati_Ticket through drToDataField,
 * while base_elimina deletes by the same three-part key. base_Salva is the only route to the
 * private insert and update: it first checks item.IsValid(), then looks the key up and chooses
 * inserisci when no row exists and modifica otherwise. Every write stamps USER_UPDATE from
 * Global.CodiceMedicoLogin and lets the server set TIME_UPDATE and TIME_SINC with GETDATE().
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using DordaLix;

public abstract class TicketBase
{
	/// <summary>
	/// Deletes the row matching all three key columns at once. Returns true only when Execute gives
	/// a nonzero result, so a key with no matching row gives false rather than an error.
	/// </summary>
	protected bool base_elimina(string codice, DateTime scadenza, string codese)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [Ticket] 
				WHERE [Codice] = @Codice AND [Scadenza] = @Scadenza AND [CodEse] = @CodEse");
		
        cmd.Parameters.Add( "Codice", SqlDbType.VarChar, 16);
        // Scadenza is compared for exact equality, so a value carrying a time of day does not
        // match a row stored at midnight of the same day.
        cmd.Parameters.Add( "Scadenza", SqlDbType.DateTime, 16);
        cmd.Parameters.Add( "CodEse", SqlDbType.VarChar, 10);

        cmd.Parameters["Codice"].Value = codice;
        cmd.Parameters["Scadenza"].Value = scadenza;
        cmd.Parameters["CodEse"].Value = codese;

        return database.Execute(ref cmd) != 0;
    }
	
	/// <summary>
	/// Looks a ticket up by its full three-part key. It returns null when no row matches, and
	/// base_Salva reads that null as the signal to insert. If several rows share the key, only the
	/// first row returned is mapped and the rest are ignored.
	/// </summary>
	protected dati_Ticket base_getItem(string codice, DateTime scadenza, string codese)
	{
        SqlCommand cmd = new SqlCommand(@"select * from [Ticket] 
				WHERE [Codice] = @Codice AND [Scadenza] = @Scadenza AND [CodEse] = @CodEse");
		
        cmd.Parameters.Add( "Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add( "Scadenza", SqlDbType.DateTime, 16);
        cmd.Parameters.Add( "CodEse", SqlDbType.VarChar, 10);

        cmd.Parameters["Codice"].Value = codice;
        cmd.Parameters["Scadenza"].Value = scadenza;
        cmd.Parameters["CodEse"].Value = codese;

        DataTable dt = database.getDataTableFromCmd(ref cmd);
        
        dati_Ticket item = null;
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
            
        return item;
	}

    protected List<dati_Ticket> base_getList(string codice)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Ticket] 
				WHERE 1=1 ");
        
        // A null, empty or "-1" code applies no filter and returns every row. Any other value
        // matches only the code equal to it, so "12" does not find "A123".
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            cmd.CommandText += " AND [Ticket].Codice = @codice";

            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);

            cmd.Parameters["codice"].Value = codice;
        }
       
        // The query has no ORDER BY, so callers get rows in whatever order the server returns
        // them.
        DataTable dt = database.getDataTableFromCmd(ref cmd);

        // An empty result gives an empty list, never null, so callers can loop over it without a
        // check.
        List<dati_Ticket> ritorno = new List<dati_Ticket>();

        foreach (DataRow dr in dt.Rows)
        {
            ritorno.Add(drToDataField(dr));
        }

        return ritorno;
    }
    
	/// <summary>
	/// Called only from base_Salva, after the key lookup found nothing. Each item value passes
	/// through database.CheckNull with the same second argument, while USER_UPDATE takes the login
	/// code directly and both timestamps come from the server clock.
	/// </summary>
	private bool inserisci(dati_Ticket item)
    {
        SqlCommand cmd = new SqlCommand(@"insert into [Ticket] ([Codice], [Pr], [Patologia], [Scadenza], [Numero], [CodEse], [TIME_UPDATE], [USER_UPDATE], [Tipo], [Reddito], [DataInizio], [UtenteInserimento], [Note], [TIME_SINC])
				  VALUES (@Codice, @Pr, @Patologia, @Scadenza, @Numero, @CodEse, GETDATE(), @USER_UPDATE, @Tipo, @Reddito, @DataInizio, @UtenteInserimento, @Note, GETDATE())");
        
		cmd.Parameters.Add( "Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add( "Pr", SqlDbType.Int, 4);
        cmd.Parameters.Add( "Patologia", SqlDbType.VarChar, 255);
        cmd.Parameters.Add( "Scadenza", SqlDbType.DateTime, 16);
        cmd.Parameters.Add( "Numero", SqlDbType.VarChar, 15);
        cmd.Parameters.Add( "CodEse", SqlDbType.VarChar, 10);
        cmd.Parameters.Add( "USER_UPDATE", SqlDbType.VarChar, 6);
        cmd.Parameters.Add( "Tipo", SqlDbType.VarChar, 1);
        cmd.Parameters.Add( "Reddito", SqlDbType.VarChar, 1);
        cmd.Parameters.Add( "DataInizio", SqlDbType.DateTime, 16);
        cmd.Parameters.Add( "UtenteInserimento", SqlDbType.VarChar, 255);
        cmd.Parameters.Add( "Note", SqlDbType.VarChar, int.MaxValue);

		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
        cmd.Parameters["Patologia"].Value = database.CheckNull(item.patologia, "-1232356");
        cmd.Parameters["Scadenza"].Value = database.CheckNull(item.scadenza, "-1232356");
        cmd.Parameters["Numero"].Value = database.CheckNull(item.numero, "-1232356");
        cmd.Parameters["CodEse"].Value = database.CheckNull(item.codese, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["Tipo"].Value = database.CheckNull(item.tipo, "-1232356");
        cmd.Parameters["Reddito"].Value = database.CheckNull(item.reddito, "-1232356");
        cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
        cmd.Parameters["UtenteInserimento"].Value = database.CheckNull(item.utenteinserimento, "-1232356");
        cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
        return (database.Execute(ref cmd) != 0);
    }
    
	/// <summary>
	/// Updates the row found by the three key columns. Those three appear only in the WHERE clause,
	/// so a save can never change a ticket's key. An item whose scadenza was changed misses
	/// base_Salva's lookup and goes to inserisci instead, leaving the old row in place.
	/// </summary>
	private bool modifica(dati_Ticket item)
    {
        SqlCommand cmd = new SqlCommand(@"update [Ticket] SET 
				[Pr] = @Pr, [Patologia] = @Patologia, [Numero] = @Numero, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Tipo] = @Tipo, [Reddito] = @Reddito, [DataInizio] = @DataInizio, [UtenteInserimento] = @UtenteInserimento, [Note] = @Note, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Scadenza] = @Scadenza AND [CodEse] = @CodEse");
		
        cmd.Parameters.Add( "Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add( "Pr", SqlDbType.Int, 4);
        cmd.Parameters.Add( "Patologia", SqlDbType.VarChar, 255);
        cmd.Parameters.Add( "Scadenza", SqlDbType.DateTime, 16);
        cmd.Parameters.Add( "Numero", SqlDbType.VarChar, 15);
        cmd.Parameters.Add( "CodEse", SqlDbType.VarChar, 10);
        cmd.Parameters.Add( "USER_UPDATE", SqlDbType.VarChar, 6);
        cmd.Parameters.Add( "Tipo", SqlDbType.VarChar, 1);
        cmd.Parameters.Add( "Reddito", SqlDbType.VarChar, 1);
        cmd.Parameters.Add( "DataInizio", SqlDbType.DateTime, 16);
        cmd.Parameters.Add( "UtenteInserimento", SqlDbType.VarChar, 255);
        cmd.Parameters.Add( "Note", SqlDbType.VarChar, int.MaxValue);

		// Values are assigned as they are, without the CheckNull wrapping used in inserisci, except
		// DataInizio: an unset one is sent as NULL.
		cmd.Parameters["Codice"].Value = item.codice;
        cmd.Parameters["Pr"].Value = item.pr;
        cmd.Parameters["Patologia"].Value = item.patologia;
        cmd.Parameters["Scadenza"].Value = item.scadenza;
        cmd.Parameters["Numero"].Value = item.numero;
        cmd.Parameters["CodEse"].Value = item.codese;
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["Tipo"].Value = item.tipo;
        cmd.Parameters["Reddito"].Value = item.reddito;
        cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
        cmd.Parameters["UtenteInserimento"].Value = item.utenteinserimento;
        cmd.Parameters["Note"].Value = item.note;
        return (database.Execute(ref cmd) != 0);	
    }
    
	/// <summary>
	/// Text columns go through ToString, so a database NULL comes back as an empty string. Pr,
	/// Scadenza and DataInizio are set only when not NULL; otherwise they keep their defaults of 0
	/// and DateTime.MinValue. An item read from such a row has pr 0 and scadenza in year 1, both of
	/// which dati_TicketBase.base_IsValid rejects.
	/// </summary>
	private dati_Ticket drToDataField(DataRow dr)
    {
        dati_Ticket item = new dati_Ticket();
        
        item.codice = dr["Codice"].ToString();
        if (dr["Pr"] != DBNull.Value) item.pr = Convert.ToInt32(dr["Pr"]);
        item.patologia = dr["Patologia"].ToString();
        if (dr["Scadenza"] != DBNull.Value) item.scadenza = Convert.ToDateTime(dr["Scadenza"]);
        item.numero = dr["Numero"].ToString();
        item.codese = dr["CodEse"].ToString();
        item.tipo = dr["Tipo"].ToString();
        item.reddito = dr["Reddito"].ToString();
        if (dr["DataInizio"] != DBNull.Value) item.datainizio = Convert.ToDateTime(dr["DataInizio"]);
        item.utenteinserimento = dr["UtenteInserimento"].ToString();
        item.note = dr["Note"].ToString();        

        return item;
    }

    /// <summary>
    /// Returns false for an invalid item without touching the database. Otherwise it returns the
    /// result of the chosen insert or update. For example, saving codice "A1" and codese "X" with a
    /// scadenza already stored for them updates that row, while changing only scadenza inserts a
    /// second row.
    /// </summary>
    protected bool base_Salva(dati_Ticket item)
    {
        if (!item.IsValid())
            return false;

        if (base_getItem(item.codice, item.scadenza, item.codese) == null)
            return inserisci(item);

        return modifica(item);
    }


}
