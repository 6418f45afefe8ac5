/*
 * Reads and writes rows of the [AHandicaps] table, keyed by Codice, through the shared database
 * helper using parameterized SqlCommand objects. Every read path turns a DataRow into a
 * dati_AHandicaps with drToDataField. base_Salva is the write entry point: it checks the item,
 * looks the key up with base_getItem and then calls the private inserisci or modifica. Both writes
 * stamp TIME_UPDATE and TIME_SINC with the server clock and USER_UPDATE with
 * Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

public abstract class AHandicapsBase
{
	// Cancella in base alla chiave primaria
	protected bool base_elimina(string codice)
	{
		// The key is bound as a VarChar(16) parameter instead of being spliced into the SQL text,
		// so whatever characters codice holds are sent as data.
		SqlCommand cmd = new SqlCommand(@"delete from [AHandicaps] 
				WHERE [Codice] = @Codice");

		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters["Codice"].Value = codice;

		return database.Execute(ref cmd) != 0;
	}
	
	// Return un record in base alla chiave primaria
	protected dati_AHandicaps base_getItem(string codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [AHandicaps] 
				WHERE [Codice] = @Codice");

		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters["Codice"].Value = codice;

		DataTable DT = database.getDataTableFromCmd(ref cmd);

		dati_AHandicaps item = null;

		// When no row matches, item stays null, and base_Salva reads that null as the signal to
		// insert; if several rows match, only the first is mapped.
		if (DT.Rows.Count > 0)
			item = drToDataField(DT.Rows[0]);

		return item;
	}
	
	// Return una lista con la query [AHandicaps]
	protected List<dati_AHandicaps> base_getList(string codice)
    {
		// WHERE 1=1 gives the optional filter below a clause to attach to with AND, whether or not
		// the filter is added.
		SqlCommand cmd = new SqlCommand(@"select * from [AHandicaps] 
				WHERE 1=1 ");

        // A null, empty or "-1" codice skips the filter, so the query returns every row in the
        // table; any other value restricts it.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
			// Matches only the Codice equal to the value, so the list holds the rows of one patient.
			cmd.CommandText += @" AND [AHandicaps].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
        }

        DataTable DT = database.getDataTableFromCmd(ref cmd);



        List<dati_AHandicaps> lst = new List<dati_AHandicaps>();

        // An empty result gives an empty list, not null.
        foreach (DataRow dr in DT.Rows)
        {
			lst.Add(drToDataField(dr));
        }



        return lst;
    }
	
	// Inserisce un record nella tabella [AHandicaps]
	private bool inserisci(dati_AHandicaps item)
	{
		
		// TIME_UPDATE and TIME_SINC are not bound as parameters; GETDATE() fills them on the
		// server.
		SqlCommand cmd = new SqlCommand(@"insert into [AHandicaps] ([Codice], [ILavoro], [IGuerra], [MProf], [ICivile], [AHandicaps], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @ILavoro, @IGuerra, @MProf, @ICivile, @AHandicaps, GETDATE(), @USER_UPDATE, GETDATE())");

            cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
            cmd.Parameters.Add("ILavoro", SqlDbType.Bit, 2);
            cmd.Parameters.Add("IGuerra", SqlDbType.Bit, 2);
            cmd.Parameters.Add("MProf", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("ICivile", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("AHandicaps", SqlDbType.VarChar, 50);
            cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

            // Each item field passes through database.CheckNull with the same literal before
            // binding, while USER_UPDATE takes the logged-in code from Global.
            cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
            cmd.Parameters["ILavoro"].Value = database.CheckNull(item.ilavoro, "-1232356");
            cmd.Parameters["IGuerra"].Value = database.CheckNull(item.iguerra, "-1232356");
            cmd.Parameters["MProf"].Value = database.CheckNull(item.mprof, "-1232356");
            cmd.Parameters["ICivile"].Value = database.CheckNull(item.icivile, "-1232356");
            cmd.Parameters["AHandicaps"].Value = database.CheckNull(item.ahandicaps, "-1232356");
            cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;


        return database.Execute(ref cmd) != 0;

            
	}

	// Modifica in base alla chiave primaria un record nella tabella [AHandicaps]
	private bool modifica(dati_AHandicaps item)
	{
		// Codice appears only in the WHERE clause, so an update never changes the key, and the
		// audit columns are refreshed the same way as on insert.
		SqlCommand cmd = new SqlCommand(@"update [AHandicaps] SET 
				[ILavoro] = @ILavoro, [IGuerra] = @IGuerra, [MProf] = @MProf, [ICivile] = @ICivile, [AHandicaps] = @AHandicaps, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice");

        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("ILavoro", SqlDbType.Bit, 2);
        cmd.Parameters.Add("IGuerra", SqlDbType.Bit, 2);
        cmd.Parameters.Add("MProf", SqlDbType.VarChar, 50);
        cmd.Parameters.Add("ICivile", SqlDbType.VarChar, 50);
        cmd.Parameters.Add("AHandicaps", SqlDbType.VarChar, 50);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

        // Unlike inserisci, Codice and the two bool flags are bound directly; only the three text
        // columns go through database.CheckNull.
        cmd.Parameters["Codice"].Value = item.codice;
        cmd.Parameters["ILavoro"].Value = item.ilavoro;
        cmd.Parameters["IGuerra"].Value = item.iguerra;
        cmd.Parameters["MProf"].Value = database.CheckNull(item.mprof, "-1232356");
        cmd.Parameters["ICivile"].Value = database.CheckNull(item.icivile, "-1232356");
        cmd.Parameters["AHandicaps"].Value = database.CheckNull(item.ahandicaps, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return database.Execute(ref cmd) != 0;

	}
	
	// Esegue il Fill di [DataField]
	private dati_AHandicaps drToDataField(DataRow dr)
	{
		dati_AHandicaps item = new dati_AHandicaps();
		
        // A DBNull text column becomes an empty string through ToString, while a DBNull flag is
        // skipped and leaves its bool at false.
        item.codice = dr["Codice"].ToString();
        if (dr["ILavoro"] != DBNull.Value)
        	item.ilavoro = Convert.ToBoolean(dr["ILavoro"]);
        if (dr["IGuerra"] != DBNull.Value)
        	item.iguerra = Convert.ToBoolean(dr["IGuerra"]);
        item.mprof = dr["MProf"].ToString();
        item.icivile = dr["ICivile"].ToString();
        item.ahandicaps = dr["AHandicaps"].ToString();
		
        return item;
	}
		
	// Salva il [dati_AHandicaps] nella tabella [AHandicaps]
	protected bool base_Salva(dati_AHandicaps item)
    {
		// An item that fails IsValid is rejected with false before any query runs.
		if (!item.IsValid())
            return false;

        // The key lookup picks the statement: no existing row means insert, otherwise update, and
        // the result is whatever the chosen write returns.
        if (base_getItem(item.codice) == null)
            return inserisci(item);
        else
            return modifica(item);
    }
}
