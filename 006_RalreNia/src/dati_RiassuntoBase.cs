/*
 * Holds the data access for the Riassunto table, whose rows are identified by the pair Codice and
 * Anno rather than by a GUID, plus the abstract record type dati_RiassuntoBase that carries one
 * row. RiassuntoBase builds parameterized SqlCommands, runs them through the database helper and
 * maps each returned DataRow into a dati_Riassunto with drToDataField. base_Salva validates the
 * item, looks up the Codice/Anno pair and then calls either inserisci or modifica. base_elimina
 * and base_getItem take the same pair, while base_getList can narrow the rows to one Codice across
 * all years.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;


public abstract class RiassuntoBase
{
    /// <summary>
    /// Deletes by the composite key. Both parts must match, so the same Codice stored under another
    /// Anno is kept. Returns true only on a non-zero Execute result.
    /// </summary>
    protected bool base_elimina(string codice, int anno)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [Riassunto] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");

		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		

		cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["Anno"].Value = anno;
		

		return (database.Execute(ref cmd) != 0);
    }

	protected dati_Riassunto base_getItem(string codice, int anno)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Riassunto] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");

		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		

		cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["Anno"].Value = anno;
		

		DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_Riassunto recordFound = null;

        // Only the first row for the pair is mapped, and null signals that no row exists for that
        // Codice and Anno.
        if(dt.Rows.Count > 0)
        {
			recordFound = drToDataField(dt.Rows[0]);
        }

        return recordFound;
    }

	protected List<dati_Riassunto> base_getList(string codice)
    {		
		// The constant 1=1 lets the optional filter below be appended with a plain AND, whether or
		// not it is used.
		SqlCommand cmd = new SqlCommand(@"select * from [Riassunto] 
				WHERE 1=1 ");

		// A null, empty or "-1" code skips the filter, so the list then covers every Anno of every
		// Codice.
		if(codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			// This is an exact match: "12" does not find codes such as "A12B".
			cmd.CommandText += " AND [Riassunto].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}
		
		DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_Riassunto> lst = new List<dati_Riassunto>();

        foreach(DataRow dr in dt.Rows)
        {
			lst.Add(drToDataField(dr));
        }

        return lst;
    }

    private bool inserisci(dati_Riassunto item)
    {
		// Anno is written as given and is half of the key, so an item whose pair already exists
		// must go through modifica instead; base_Salva makes that choice.
		SqlCommand cmd = new SqlCommand(@"insert into [Riassunto] ([Codice], [Sintesi], [SituazioneA], [SituazioneF], [SituazioneS], [SituazioneE], [Indicazione], [TIME_UPDATE], [USER_UPDATE], [Anno], [TIME_SINC])
				  VALUES (@Codice, @Sintesi, @SituazioneA, @SituazioneF, @SituazioneS, @SituazioneE, @Indicazione, GETDATE(), @USER_UPDATE, @Anno, GETDATE())");
														
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Sintesi", SqlDbType.VarChar, 200);
		// The four Situazione flags are sent as SQL bit values taken from the item's bool
		// properties.
		cmd.Parameters.Add("SituazioneA", SqlDbType.Bit, 2);
		cmd.Parameters.Add("SituazioneF", SqlDbType.Bit, 2);
		cmd.Parameters.Add("SituazioneS", SqlDbType.Bit, 2);
		cmd.Parameters.Add("SituazioneE", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Indicazione", SqlDbType.VarChar, 200);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		

		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["Sintesi"].Value = database.CheckNull(item.sintesi,"-1232356");
		cmd.Parameters["SituazioneA"].Value = database.CheckNull(item.situazionea,"-1232356");
		cmd.Parameters["SituazioneF"].Value = database.CheckNull(item.situazionef,"-1232356");
		cmd.Parameters["SituazioneS"].Value = database.CheckNull(item.situaziones,"-1232356");
		cmd.Parameters["SituazioneE"].Value = database.CheckNull(item.situazionee,"-1232356");
		cmd.Parameters["Indicazione"].Value = database.CheckNull(item.indicazione,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["Anno"].Value = database.CheckNull(item.anno,"-1232356");
		
        return (database.Execute(ref cmd) != 0);
    }

    private bool modifica(dati_Riassunto item)
    {
		// Codice and Anno appear only in the WHERE clause, so an update never moves a summary to
		// another code or year.
		SqlCommand cmd = new SqlCommand(@"update [Riassunto] SET 
				[Sintesi] = @Sintesi, [SituazioneA] = @SituazioneA, [SituazioneF] = @SituazioneF, [SituazioneS] = @SituazioneS, [SituazioneE] = @SituazioneE, [Indicazione] = @Indicazione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
														
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Sintesi", SqlDbType.VarChar, 200);
		cmd.Parameters.Add("SituazioneA", SqlDbType.Bit, 2);
		cmd.Parameters.Add("SituazioneF", SqlDbType.Bit, 2);
		cmd.Parameters.Add("SituazioneS", SqlDbType.Bit, 2);
		cmd.Parameters.Add("SituazioneE", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Indicazione", SqlDbType.VarChar, 200);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		
		
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["Sintesi"].Value = database.CheckNull(item.sintesi,"-1232356");
		cmd.Parameters["SituazioneA"].Value = database.CheckNull(item.situazionea,"-1232356");
		cmd.Parameters["SituazioneF"].Value = database.CheckNull(item.situazionef,"-1232356");
		cmd.Parameters["SituazioneS"].Value = database.CheckNull(item.situaziones,"-1232356");
		cmd.Parameters["SituazioneE"].Value = database.CheckNull(item.situazionee,"-1232356");
		cmd.Parameters["Indicazione"].Value = database.CheckNull(item.indicazione,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["Anno"].Value = database.CheckNull(item.anno,"-1232356");

        // Returns false when no row matches the pair, and then nothing is written.
        return (database.Execute(ref cmd) != 0);
    }

    private dati_Riassunto drToDataField(DataRow dr)
    {
        dati_Riassunto campo = new dati_Riassunto();

		// Text columns are copied with ToString, so NULL text becomes an empty string. The bit
		// columns are converted only when not NULL, which leaves false otherwise.
		campo.codice = dr["Codice"].ToString();
		campo.sintesi = dr["Sintesi"].ToString();
		if(dr["SituazioneA"] != DBNull.Value)
			campo.situazionea = Convert.ToBoolean(dr["SituazioneA"]);
		if(dr["SituazioneF"] != DBNull.Value)
			campo.situazionef = Convert.ToBoolean(dr["SituazioneF"]);
		if(dr["SituazioneS"] != DBNull.Value)
			campo.situaziones = Convert.ToBoolean(dr["SituazioneS"]);
		if(dr["SituazioneE"] != DBNull.Value)
			campo.situazionee = Convert.ToBoolean(dr["SituazioneE"]);
		campo.indicazione = dr["Indicazione"].ToString();
	
		// A NULL Anno leaves anno at 0, which base_IsValid treats as invalid.
		if(dr["Anno"] != DBNull.Value)
			campo.anno = Convert.ToInt32(dr["Anno"]);
		return campo;
    }

    protected bool base_Salva(dati_Riassunto item)
    {
        if(!item.IsValid()) return false;

        // Existence is decided by the whole pair. A stored codice saved with the same anno updates
        // that row, while the same codice with a different anno inserts a separate row.
        if(base_getItem(item.codice, item.anno) == null)
        {
            return inserisci(item);
        }
        else
        {
            return modifica(item);
        }
    }
}


/// <summary>
/// Carries one Riassunto row. The properties are virtual so a derived class can override them, and
/// base_IsValid gives derived classes the key check.
/// </summary>
public abstract class dati_RiassuntoBase
{
	public virtual string codice { get; set; }
	public virtual string sintesi { get; set; }
	public virtual bool situazionea { get; set; }
	public virtual bool situazionef { get; set; }
	public virtual bool situaziones { get; set; }
	public virtual bool situazionee { get; set; }
	public virtual string indicazione { get; set; }
	public virtual int anno { get; set; }
	
	protected bool base_IsValid()
	{
		// The item is valid only when both key parts are set. A null or empty codice, or an anno
		// of 0, fails.
		if(string.IsNullOrEmpty(Convert.ToString(codice)) || anno == 0) return false;
		return true;
	}
	
}
