/*
 * Reads and writes [AllergieFarm] rows, each keyed by the pair Codice and CodiceFarmaco, with
 * parameterized commands run through the database helper. Single-row reads, deletes and updates
 * match both key columns. base_getList filters on Codice alone, so it can return several
 * CodiceFarmaco rows for one code. Each read maps rows with drToDataField. base_Salva validates
 * the item, looks up the key pair with base_getItem and then calls inserisci or modifica, both of
 * which stamp the audit columns from the server clock and Global.CodiceMedicoLogin.
 */
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

public abstract class AllergieFarmBase
{
	// Cancella in base alla chiave primaria
	protected bool base_elimina(string codice, string codicefarmaco)
	{
		// Both key parts must match, so exactly one Codice/CodiceFarmaco pair is targeted;
		// CodiceFarmaco is bound as VarChar(9).
		SqlCommand cmd = new SqlCommand(@"delete from [AllergieFarm] 
				WHERE [Codice] = @Codice AND [CodiceFarmaco] = @CodiceFarmaco");

		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("CodiceFarmaco", SqlDbType.VarChar, 9);

		cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["CodiceFarmaco"].Value = codicefarmaco;

		return database.Execute(ref cmd) != 0;
	}
	
	// Return un record in base alla chiave primaria
	protected dati_AllergieFarm base_getItem(string codice, string codicefarmaco)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [AllergieFarm] 
				WHERE [Codice] = @Codice AND [CodiceFarmaco] = @CodiceFarmaco");

		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("CodiceFarmaco", SqlDbType.VarChar, 9);

		cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["CodiceFarmaco"].Value = codicefarmaco;

		DataTable DT = database.getDataTableFromCmd(ref cmd);

		dati_AllergieFarm item = null;

		// No matching pair leaves item null, which base_Salva reads as the signal to insert.
		if (DT.Rows.Count > 0)
			item = drToDataField(DT.Rows[0]);

		return item;
	}
	
	// Return una lista con la query [AllergieFarm]
	protected List<dati_AllergieFarm> base_getList(string codice)
    {
		SqlCommand cmd = new SqlCommand(@"select * from [AllergieFarm] 
				WHERE 1=1 ");

        // A null, empty or "-1" codice leaves out the filter and returns the whole table; any
        // other value returns every CodiceFarmaco row stored for that Codice.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
			// Exact match: only the rows of the patient with this Codice come back.
			cmd.CommandText += @" AND [AllergieFarm].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
        }

        DataTable DT = database.getDataTableFromCmd(ref cmd);



        List<dati_AllergieFarm> lst = new List<dati_AllergieFarm>();

        foreach (DataRow dr in DT.Rows)
        {
			lst.Add(drToDataField(dr));
        }



        return lst;
    }
	
	// Inserisce un record nella tabella [AllergieFarm]
	private bool inserisci(dati_AllergieFarm item)
	{
		
		// The column list and the VALUES list follow the same order; GETDATE() on the server fills
		// TIME_UPDATE and TIME_SINC instead of parameters.
		SqlCommand cmd = new SqlCommand(@"insert into [AllergieFarm] ([Codice], [CodiceFarmaco], [TIME_UPDATE], [USER_UPDATE], [Avvertenze], [Immunologiche], [Varie], [TIME_SINC])
				  VALUES (@Codice, @CodiceFarmaco, GETDATE(), @USER_UPDATE, @Avvertenze, @Immunologiche, @Varie, GETDATE())");

            cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
            cmd.Parameters.Add("CodiceFarmaco", SqlDbType.VarChar, 9);
            cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
            // The three free-text columns are declared with int.MaxValue as their size, unlike the
            // fixed-length key and user columns.
            cmd.Parameters.Add("Avvertenze", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("Immunologiche", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("Varie", SqlDbType.VarChar, int.MaxValue);

            // Each item value passes through database.CheckNull with the same literal before
            // binding.
            cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
            cmd.Parameters["CodiceFarmaco"].Value = database.CheckNull(item.codicefarmaco, "-1232356");
            cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
            cmd.Parameters["Avvertenze"].Value = database.CheckNull(item.avvertenze, "-1232356");
            cmd.Parameters["Immunologiche"].Value = database.CheckNull(item.immunologiche, "-1232356");
            cmd.Parameters["Varie"].Value = database.CheckNull(item.varie, "-1232356");


        return database.Execute(ref cmd) != 0;

            
	}

	// Modifica in base alla chiave primaria un record nella tabella [AllergieFarm]
	private bool modifica(dati_AllergieFarm item)
	{
		// Only the audit and free-text columns are set, and the key pair appears solely in WHERE,
		// so an update cannot move a row to another Codice or CodiceFarmaco.
		SqlCommand cmd = new SqlCommand(@"update [AllergieFarm] SET 
				TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Avvertenze] = @Avvertenze, [Immunologiche] = @Immunologiche, [Varie] = @Varie, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [CodiceFarmaco] = @CodiceFarmaco");

        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("CodiceFarmaco", SqlDbType.VarChar, 9);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Avvertenze", SqlDbType.VarChar, int.MaxValue);
        cmd.Parameters.Add("Immunologiche", SqlDbType.VarChar, int.MaxValue);
        cmd.Parameters.Add("Varie", SqlDbType.VarChar, int.MaxValue);

        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["CodiceFarmaco"].Value = database.CheckNull(item.codicefarmaco, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["Avvertenze"].Value = database.CheckNull(item.avvertenze, "-1232356");
        cmd.Parameters["Immunologiche"].Value = database.CheckNull(item.immunologiche, "-1232356");
        cmd.Parameters["Varie"].Value = database.CheckNull(item.varie, "-1232356");

        return database.Execute(ref cmd) != 0;

	}
	
	// Esegue il Fill di [DataField]
	private dati_AllergieFarm drToDataField(DataRow dr)
	{
		dati_AllergieFarm item = new dati_AllergieFarm();
		// Every column is read with ToString, so a DBNull value comes back as an empty string
		// rather than null.
		item.codice = dr["Codice"].ToString();
		item.codicefarmaco = dr["CodiceFarmaco"].ToString();
		item.avvertenze = dr["Avvertenze"].ToString();
		item.immunologiche = dr["Immunologiche"].ToString();
		item.varie = dr["Varie"].ToString();
        return item;
	}
	// Salva il [dati_AllergieFarm] nella tabella [AllergieFarm]
	protected bool base_Salva(dati_AllergieFarm item)
    {
		// An invalid item returns false without any query.
		if (!item.IsValid())
            return false;

        // The lookup uses both key parts, so a row with the same Codice but a different
        // CodiceFarmaco does not count and the new pair is inserted.
        if (base_getItem(item.codice, item.codicefarmaco) == null)
            return inserisci(item);
        else
            return modifica(item);
    }
}
