/*
 * Reads and writes rows of the Routines table, keyed by a UID, through the shared database helper.
 * base_getItem and base_getList turn result rows into dati_Routines objects with drToDataField,
 * and base_elimina deletes by UID. base_Salva chooses between the private inserisci and modifica
 * by first looking the UID up. Every write stamps the row with the server time and with
 * Global.CodiceMedicoLogin as the updating user.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;


public abstract class RoutinesBase
{
    protected bool base_elimina(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [Routines] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		

		cmd.Parameters["UID"].Value = uid;
		

		// Returns true only when database.Execute gives a non-zero result, so deleting a UID that
		// is not stored yields false.
		return (database.Execute(ref cmd) != 0);
    }

	protected dati_Routines base_getItem(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Routines] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		

		cmd.Parameters["UID"].Value = uid;
		

		DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_Routines recordFound = null;

        // Only the first returned row is mapped. With no row the method returns null, which
        // base_Salva reads as "not yet stored".
        if(dt.Rows.Count > 0)
        {
			recordFound = drToDataField(dt.Rows[0]);
        }

        return recordFound;
    }

	protected List<dati_Routines> base_getList()
    {		
		// No condition is added to 1=1 here, so the list holds every row of the table in whatever
		// order the server returns them.
		SqlCommand cmd = new SqlCommand(@"select * from [Routines] 
				WHERE 1=1 ");

		DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_Routines> lst = new List<dati_Routines>();

        foreach(DataRow dr in dt.Rows)
        {
			lst.Add(drToDataField(dr));
        }

        return lst;
    }

    private bool inserisci(dati_Routines item)
    {
		// TIME_UPDATE and TIME_SINC come from the server clock through GETDATE(), not from the
		// item.
		SqlCommand cmd = new SqlCommand(@"insert into [Routines] ([UID], [Descrizione], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Descrizione, GETDATE(), @USER_UPDATE, GETDATE())");
														
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		

		cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
		cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		

        return (database.Execute(ref cmd) != 0);
    }

    private bool modifica(dati_Routines item)
    {
		SqlCommand cmd = new SqlCommand(@"update [Routines] SET 
				[Descrizione] = @Descrizione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
														
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		
		
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
		cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return (database.Execute(ref cmd) != 0);
    }

    private dati_Routines drToDataField(DataRow dr)
    {
        dati_Routines campo = new dati_Routines();

		// A NULL UID leaves uid at Guid.Empty. A NULL Descrizione becomes an empty string, because
		// DBNull.ToString returns one.
		if(dr["UID"] != DBNull.Value)
			campo.uid = Guid.Parse(dr["UID"].ToString());
		campo.descrizione = dr["Descrizione"].ToString();
		return campo;
    }

    protected bool base_Salva(dati_Routines item)
    {
        // An item whose IsValid returns false is never written and gives false. Otherwise a row
        // with the same UID is updated and a missing one is inserted, so the lookup must run
        // before the write.
        if(!item.IsValid()) return false;

        if(base_getItem(item.uid) == null)
        {
            return inserisci(item);
        }
        else
        {
            return modifica(item);
        }
    }
}
