/*
 * Stores and reads rows of the TicketCancellati table, where each row is keyed by a single UID
 * Guid rather than by code and date. It follows the ticket data access: selects map DataRows to
 * dati_TicketCancellati through drToDataField, base_elimina deletes by UID, and base_Salva
 * validates, looks the UID up and then inserts or updates. Unlike the ticket update, modifica
 * rewrites every column except UID, including Codice, Scadenza and CodEse. Writes take USER_UPDATE
 * from Global.CodiceMedicoLogin and let the server set TIME_UPDATE and TIME_SINC.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using DordaLix;

public abstract class TicketCancellatiBase
{
	/// <summary>
	/// Deletes the single row with this UID. Returns true only when Execute gives a nonzero result,
	/// so an unknown UID gives false.
	/// </summary>
	protected bool base_elimina(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [TicketCancellati] 
				WHERE [UID] = @UID");
		
        cmd.Parameters.Add( "UID", SqlDbType.UniqueIdentifier, 16);

        cmd.Parameters["UID"].Value = uid;

        return database.Execute(ref cmd) != 0;
    }
	
	/// <summary>
	/// Looks a row up by UID alone and returns null when no row has it. base_Salva turns that null
	/// into an insert.
	/// </summary>
	protected dati_TicketCancellati base_getItem(Guid uid)
	{
        SqlCommand cmd = new SqlCommand(@"select * from [TicketCancellati] 
				WHERE [UID] = @UID");
		
        cmd.Parameters.Add( "UID", SqlDbType.UniqueIdentifier, 16);

        cmd.Parameters["UID"].Value = uid;

        DataTable dt = database.getDataTableFromCmd(ref cmd);
        
        dati_TicketCancellati item = null;
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
            
        return item;
	}

    /// <summary>
    /// Lists rows by Codice, not by UID, so several rows can come back for one code. The query has
    /// no ORDER BY, so the order of the returned list is not fixed.
    /// </summary>
    protected List<dati_TicketCancellati> base_getList(string codice)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [TicketCancellati] 
				WHERE 1=1 ");
        
        // Follows the same filter rules as Ticket: null, empty or "-1" lists every row, and any
        // other value must equal Codice.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            cmd.CommandText += " AND [TicketCancellati].Codice = @codice";

            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);

            cmd.Parameters["codice"].Value = codice;
        }
       
        DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_TicketCancellati> ritorno = new List<dati_TicketCancellati>();

        foreach (DataRow dr in dt.Rows)
        {
            ritorno.Add(drToDataField(dr));
        }

        return ritorno;
    }
    
	/// <summary>
	/// Inserts every column, including the UID held by the item. The UID is taken from the caller
	/// and not generated here, so base_Salva's lookup and this insert use the same value.
	/// </summary>
	private bool inserisci(dati_TicketCancellati item)
    {
        SqlCommand cmd = new SqlCommand(@"insert into [TicketCancellati] ([Codice], [Pr], [Patologia], [Scadenza], [Numero], [CodEse], [TIME_UPDATE], [USER_UPDATE], [Tipo], [Reddito], [DataInizio], [UtenteInserimento], [UtenteCancellazione], [DataCancellazione], [UID], [TIME_SINC])
				  VALUES (@Codice, @Pr, @Patologia, @Scadenza, @Numero, @CodEse, GETDATE(), @USER_UPDATE, @Tipo, @Reddito, @DataInizio, @UtenteInserimento, @UtenteCancellazione, @DataCancellazione, @UID, GETDATE())");
        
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
        cmd.Parameters.Add( "UtenteCancellazione", SqlDbType.VarChar, 255);
        cmd.Parameters.Add( "DataCancellazione", SqlDbType.DateTime, 16);
        cmd.Parameters.Add( "UID", SqlDbType.UniqueIdentifier, 16);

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
        cmd.Parameters["UtenteCancellazione"].Value = database.CheckNull(item.utentecancellazione, "-1232356");
        cmd.Parameters["DataCancellazione"].Value = database.CheckNull(item.datacancellazione, "-1232356");
        cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
        return (database.Execute(ref cmd) != 0);
    }
    
	/// <summary>
	/// Matches on UID and overwrites all other columns with the item's values. A saved item can
	/// therefore move to a different Codice or Scadenza while still updating the same row.
	/// </summary>
	private bool modifica(dati_TicketCancellati item)
    {
        SqlCommand cmd = new SqlCommand(@"update [TicketCancellati] SET 
				[Codice] = @Codice, [Pr] = @Pr, [Patologia] = @Patologia, [Scadenza] = @Scadenza, [Numero] = @Numero, [CodEse] = @CodEse, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Tipo] = @Tipo, [Reddito] = @Reddito, [DataInizio] = @DataInizio, [UtenteInserimento] = @UtenteInserimento, [UtenteCancellazione] = @UtenteCancellazione, [DataCancellazione] = @DataCancellazione, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		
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
        cmd.Parameters.Add( "UtenteCancellazione", SqlDbType.VarChar, 255);
        cmd.Parameters.Add( "DataCancellazione", SqlDbType.DateTime, 16);
        cmd.Parameters.Add( "UID", SqlDbType.UniqueIdentifier, 16);

		// Values go in without CheckNull, except DataInizio and DataCancellazione: unset, they go in as NULL.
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
        cmd.Parameters["UtenteCancellazione"].Value = item.utentecancellazione;
        cmd.Parameters["DataCancellazione"].Value = database.CheckNull(item.datacancellazione, "-1232356");
        cmd.Parameters["UID"].Value = item.uid;
        return (database.Execute(ref cmd) != 0);	
    }
    
	/// <summary>
	/// Uses the same mapping as for tickets, plus the UtenteCancellazione and DataCancellazione
	/// fields. A NULL UtenteCancellazione becomes an empty string and a NULL DataCancellazione
	/// keeps DateTime.MinValue. UID is read back by formatting the column value as text and parsing
	/// it with Guid.Parse; a NULL UID leaves uid at its default.
	/// </summary>
	private dati_TicketCancellati drToDataField(DataRow dr)
    {
        dati_TicketCancellati item = new dati_TicketCancellati();
        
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
        item.utentecancellazione = dr["UtenteCancellazione"].ToString();
        if (dr["DataCancellazione"] != DBNull.Value) item.datacancellazione = Convert.ToDateTime(dr["DataCancellazione"]);
        if (dr["UID"] != DBNull.Value) item.uid = Guid.Parse(dr["UID"].ToString());        

        return item;
    }

    /// <summary>
    /// Invalid items return false before any query runs. Because the match is on UID only, an item
    /// whose UID is already stored is updated even when its Codice differs from the stored one.
    /// </summary>
    protected bool base_Salva(dati_TicketCancellati item)
    {
        if (!item.IsValid())
            return false;

        if (base_getItem(item.uid) == null)
            return inserisci(item);

        return modifica(item);
    }


}
