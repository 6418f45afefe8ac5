/*
 * Reads and writes [AnagraficaDiabetici] rows, each keyed by a UID guid and holding a Codice plus
 * seven integer columns. Delete, single-row read and update match on UID, while base_getList
 * filters on Codice, so one code can map to several UID rows. drToDataField converts the DataRow
 * on every read path. base_Salva validates the item, checks for an existing UID with base_getItem
 * and then inserts or updates. Writes take TIME_UPDATE and TIME_SINC from the server clock and
 * USER_UPDATE from Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

public abstract class AnagraficaDiabeticiBase
{
	// Cancella in base alla chiave primaria
	protected bool base_elimina(System.Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [AnagraficaDiabetici] 
				WHERE [UID] = @UID");

		// The guid is bound as UniqueIdentifier with size 16, the byte length of a Guid, so the
		// comparison is made on guid values rather than on text.
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);

		cmd.Parameters["UID"].Value = uid;

		return database.Execute(ref cmd) != 0;
	}
	
	// Return un record in base alla chiave primaria
	protected dati_AnagraficaDiabetici base_getItem(System.Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [AnagraficaDiabetici] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);

		cmd.Parameters["UID"].Value = uid;

		DataTable DT = database.getDataTableFromCmd(ref cmd);

		dati_AnagraficaDiabetici item = null;

		// No row for this UID leaves item null, and base_Salva takes that null as the signal to
		// insert.
		if (DT.Rows.Count > 0)
			item = drToDataField(DT.Rows[0]);

		return item;
	}
	
	// Return una lista con la query [AnagraficaDiabetici]
	protected List<dati_AnagraficaDiabetici> base_getList(string codice)
    {
		SqlCommand cmd = new SqlCommand(@"select * from [AnagraficaDiabetici] 
				WHERE 1=1 ");

        // A null, empty or "-1" codice skips the filter and returns every row; any other value
        // returns each UID row carrying that Codice.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
			// Exact match on Codice, so only the rows of this patient come back.
			cmd.CommandText += @" AND [AnagraficaDiabetici].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
        }

        DataTable DT = database.getDataTableFromCmd(ref cmd);



        List<dati_AnagraficaDiabetici> lst = new List<dati_AnagraficaDiabetici>();

        foreach (DataRow dr in DT.Rows)
        {
			lst.Add(drToDataField(dr));
        }



        return lst;
    }
	
	// Inserisce un record nella tabella [AnagraficaDiabetici]
	private bool inserisci(dati_AnagraficaDiabetici item)
	{
		
		// The UID comes from item.uid and is not generated by this statement, so the key that
		// base_Salva looked up is the key that gets inserted.
		SqlCommand cmd = new SqlCommand(@"insert into [AnagraficaDiabetici] ([UID], [Codice], [Siringhe], [AghiSiringa], [LancettePungidito], [StrisceGlicemia], [StrisceGlicosuria], [StrisceChetonuria], [StrisceGlicoChetonuria], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @Siringhe, @AghiSiringa, @LancettePungidito, @StrisceGlicemia, @StrisceGlicosuria, @StrisceChetonuria, @StrisceGlicoChetonuria, GETDATE(), @USER_UPDATE, GETDATE())");

            cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
            cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
            // The seven counts are bound as Int with size 4, matching the 32-bit int properties
            // they come from.
            cmd.Parameters.Add("Siringhe", SqlDbType.Int, 4);
            cmd.Parameters.Add("AghiSiringa", SqlDbType.Int, 4);
            cmd.Parameters.Add("LancettePungidito", SqlDbType.Int, 4);
            cmd.Parameters.Add("StrisceGlicemia", SqlDbType.Int, 4);
            cmd.Parameters.Add("StrisceGlicosuria", SqlDbType.Int, 4);
            cmd.Parameters.Add("StrisceChetonuria", SqlDbType.Int, 4);
            cmd.Parameters.Add("StrisceGlicoChetonuria", SqlDbType.Int, 4);
            cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

            // Each item field goes through database.CheckNull with the same literal before
            // binding, while USER_UPDATE takes the logged-in code from Global.
            cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
            cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
            cmd.Parameters["Siringhe"].Value = database.CheckNull(item.siringhe, "-1232356");
            cmd.Parameters["AghiSiringa"].Value = database.CheckNull(item.aghisiringa, "-1232356");
            cmd.Parameters["LancettePungidito"].Value = database.CheckNull(item.lancettepungidito, "-1232356");
            cmd.Parameters["StrisceGlicemia"].Value = database.CheckNull(item.strisceglicemia, "-1232356");
            cmd.Parameters["StrisceGlicosuria"].Value = database.CheckNull(item.strisceglicosuria, "-1232356");
            cmd.Parameters["StrisceChetonuria"].Value = database.CheckNull(item.striscechetonuria, "-1232356");
            cmd.Parameters["StrisceGlicoChetonuria"].Value = database.CheckNull(item.strisceglicochetonuria, "-1232356");
            cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;


        return database.Execute(ref cmd) != 0;

            
	}

	// Modifica in base alla chiave primaria un record nella tabella [AnagraficaDiabetici]
	private bool modifica(dati_AnagraficaDiabetici item)
	{
		// UID stays in the WHERE clause only, and Codice sits in the SET list, so an update can
		// give a row a different Codice without changing its key.
		SqlCommand cmd = new SqlCommand(@"update [AnagraficaDiabetici] SET 
				[Codice] = @Codice, [Siringhe] = @Siringhe, [AghiSiringa] = @AghiSiringa, [LancettePungidito] = @LancettePungidito, [StrisceGlicemia] = @StrisceGlicemia, [StrisceGlicosuria] = @StrisceGlicosuria, [StrisceChetonuria] = @StrisceChetonuria, [StrisceGlicoChetonuria] = @StrisceGlicoChetonuria, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Siringhe", SqlDbType.Int, 4);
        cmd.Parameters.Add("AghiSiringa", SqlDbType.Int, 4);
        cmd.Parameters.Add("LancettePungidito", SqlDbType.Int, 4);
        cmd.Parameters.Add("StrisceGlicemia", SqlDbType.Int, 4);
        cmd.Parameters.Add("StrisceGlicosuria", SqlDbType.Int, 4);
        cmd.Parameters.Add("StrisceChetonuria", SqlDbType.Int, 4);
        cmd.Parameters.Add("StrisceGlicoChetonuria", SqlDbType.Int, 4);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

        // Binds every field just as inserisci does, so the two writes treat each value alike.
        cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["Siringhe"].Value = database.CheckNull(item.siringhe, "-1232356");
        cmd.Parameters["AghiSiringa"].Value = database.CheckNull(item.aghisiringa, "-1232356");
        cmd.Parameters["LancettePungidito"].Value = database.CheckNull(item.lancettepungidito, "-1232356");
        cmd.Parameters["StrisceGlicemia"].Value = database.CheckNull(item.strisceglicemia, "-1232356");
        cmd.Parameters["StrisceGlicosuria"].Value = database.CheckNull(item.strisceglicosuria, "-1232356");
        cmd.Parameters["StrisceChetonuria"].Value = database.CheckNull(item.striscechetonuria, "-1232356");
        cmd.Parameters["StrisceGlicoChetonuria"].Value = database.CheckNull(item.strisceglicochetonuria, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return database.Execute(ref cmd) != 0;

	}
	
	// Esegue il Fill di [DataField]
	private dati_AnagraficaDiabetici drToDataField(DataRow dr)
	{
		dati_AnagraficaDiabetici item = new dati_AnagraficaDiabetici();
		// UID is read through its string form and Guid.Parse; a DBNull UID is skipped and the
		// property keeps its default value.
		if (dr["UID"] != DBNull.Value)
			item.uid = Guid.Parse(dr["UID"].ToString());
        // A DBNull Codice becomes an empty string through ToString.
        item.codice = dr["Codice"].ToString();
        // Each count is converted only when it is not DBNull, so a missing count reads back as 0,
        // the same as a stored zero.
        if (dr["Siringhe"] != DBNull.Value)
        	item.siringhe = Convert.ToInt32(dr["Siringhe"]);
        if (dr["AghiSiringa"] != DBNull.Value)
        	item.aghisiringa = Convert.ToInt32(dr["AghiSiringa"]);
        if (dr["LancettePungidito"] != DBNull.Value)
        	item.lancettepungidito = Convert.ToInt32(dr["LancettePungidito"]);
        if (dr["StrisceGlicemia"] != DBNull.Value)
        	item.strisceglicemia = Convert.ToInt32(dr["StrisceGlicemia"]);
        if (dr["StrisceGlicosuria"] != DBNull.Value)
        	item.strisceglicosuria = Convert.ToInt32(dr["StrisceGlicosuria"]);
        if (dr["StrisceChetonuria"] != DBNull.Value)
        	item.striscechetonuria = Convert.ToInt32(dr["StrisceChetonuria"]);
        if (dr["StrisceGlicoChetonuria"] != DBNull.Value)
        	item.strisceglicochetonuria = Convert.ToInt32(dr["StrisceGlicoChetonuria"]);
        return item;
	}
	// Salva il [dati_AnagraficaDiabetici] nella tabella [AnagraficaDiabetici]
	protected bool base_Salva(dati_AnagraficaDiabetici item)
    {
		// An item that fails IsValid returns false before the database is touched.
		if (!item.IsValid())
            return false;

        // The UID decides insert or update: a new UID is inserted even when another row already
        // has the same Codice.
        if (base_getItem(item.uid) == null)
            return inserisci(item);
        else
            return modifica(item);
    }
}
