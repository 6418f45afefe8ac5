/*
 * Data access for the Vaccinazioni table, keyed by Codice and Pr. Derived classes call the
 * protected base_ methods, and base_getItem and base_getList map rows through drToDataField.
 * base_Salva validates the item, checks whether its key already exists, then calls inserisci or
 * modifica. Both writes stamp TIME_UPDATE and TIME_SINC with the server's GETDATE() and
 * USER_UPDATE with Global.CodiceMedicoLogin. Dataultima and Richiamo are sent as DateTime, tipo as
 * Int and Motivo as VarChar of size 255.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;
using SOLBETORSalute.classi.usr;

public abstract class VaccinazioniBase
{
    protected bool base_elimina(string codice, int pr)
    {
        SqlCommand comm = new SqlCommand(@"delete from [Vaccinazioni] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Pr", SqlDbType.Int, 4);


        comm.Parameters["Codice"].Value = codice;
        comm.Parameters["Pr"].Value = pr;


        // Returns true only for a nonzero result from database.Execute, so a key with no row gives
        // false.
        return database.Execute(ref comm) != 0;
    }

    protected dati_Vaccinazioni base_getItem(string codice, int pr)
    {
        SqlCommand comm = new SqlCommand(@"select * from [Vaccinazioni] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Pr", SqlDbType.Int, 4);


        comm.Parameters["Codice"].Value = codice;
        comm.Parameters["Pr"].Value = pr;


        // Only the first matching row is used. No match gives null, which base_Salva treats as an
        // absent record.
        DataTable dt = database.getDataTableFromCmd(ref comm);
        dati_Vaccinazioni item = null;
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }

    protected List<dati_Vaccinazioni> base_getList(string codice)
    {
        SqlCommand comm = new SqlCommand(@"select * from [Vaccinazioni] 
				WHERE 1=1 ");
        // Null, "" and "-1" all mean no filter, so the query then returns every vaccination row
        // for every Codice.
        if (!(codice == null || codice.ToString() == "" || codice.ToString() == "-1"))
        {
            // This is an exact match, so "12" does not return rows whose Codice is "A123". The
            // value goes in as a parameter and is never spliced into the SQL text.
            comm.CommandText += " AND [Vaccinazioni].Codice = @codice";
            comm.Parameters.Add("codice", SqlDbType.VarChar, 16);
            comm.Parameters["codice"].Value = codice;
        }

        DataTable dt = database.getDataTableFromCmd(ref comm);
        List<dati_Vaccinazioni> allItems = new List<dati_Vaccinazioni>();
        foreach (DataRow dr in dt.Rows)
        {
            allItems.Add(drToDataField(dr));
        }
        return allItems;
    }

    /// <summary>
    /// Reached only from base_Salva when no row has this Codice and Pr. Every item field goes
    /// through database.CheckNull with the same second argument before being sent.
    /// </summary>
    private bool inserisci(dati_Vaccinazioni item)
    {
        SqlCommand comm = new SqlCommand(@"insert into [Vaccinazioni] ([Codice], [Pr], [Vaccinazione], [Dataultima], [Richiamo], [Motivo], [TIME_UPDATE], [USER_UPDATE], [tipo], [TIME_SINC])
				  VALUES (@Codice, @Pr, @Vaccinazione, @Dataultima, @Richiamo, @Motivo, GETDATE(), @USER_UPDATE, @tipo, GETDATE())");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Pr", SqlDbType.Int, 4);
        comm.Parameters.Add("Vaccinazione", SqlDbType.VarChar, 50);
        comm.Parameters.Add("Dataultima", SqlDbType.DateTime, 16);
        comm.Parameters.Add("Richiamo", SqlDbType.DateTime, 16);
        comm.Parameters.Add("Motivo", SqlDbType.VarChar, 255);
        comm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        comm.Parameters.Add("tipo", SqlDbType.Int, 4);


        comm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        comm.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
        comm.Parameters["Vaccinazione"].Value = database.CheckNull(item.vaccinazione, "-1232356");
        comm.Parameters["Dataultima"].Value = database.CheckNull(item.dataultima, "-1232356");
        comm.Parameters["Richiamo"].Value = database.CheckNull(item.richiamo, "-1232356");
        comm.Parameters["Motivo"].Value = database.CheckNull(item.motivo, "-1232356");
        comm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        comm.Parameters["tipo"].Value = database.CheckNull(item.tipo, "-1232356");



        return database.Execute(ref comm) != 0;
    }

    /// <summary>
    /// Sets every non-key column. Codice and Pr only select the row, so the key cannot be changed
    /// here.
    /// </summary>
    private bool modifica(dati_Vaccinazioni item)
    {
        SqlCommand comm = new SqlCommand(@"update [Vaccinazioni] SET 
				[Vaccinazione] = @Vaccinazione, [Dataultima] = @Dataultima, [Richiamo] = @Richiamo, [Motivo] = @Motivo, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [tipo] = @tipo, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Pr", SqlDbType.Int, 4);
        comm.Parameters.Add("Vaccinazione", SqlDbType.VarChar, 50);
        comm.Parameters.Add("Dataultima", SqlDbType.DateTime, 16);
        comm.Parameters.Add("Richiamo", SqlDbType.DateTime, 16);
        comm.Parameters.Add("Motivo", SqlDbType.VarChar, 255);
        comm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        comm.Parameters.Add("tipo", SqlDbType.Int, 4);


        // Unlike inserisci, only the two date fields pass through database.CheckNull here. The
        // strings and ints are assigned exactly as they are on the item.
        comm.Parameters["Codice"].Value = item.codice;
        comm.Parameters["Pr"].Value = item.pr;
        comm.Parameters["Vaccinazione"].Value = item.vaccinazione;
        comm.Parameters["Dataultima"].Value = database.CheckNull(item.dataultima, "-1232356");
        comm.Parameters["Richiamo"].Value = database.CheckNull(item.richiamo, "-1232356");
        comm.Parameters["Motivo"].Value = item.motivo;
        comm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        comm.Parameters["tipo"].Value = item.tipo;



        return database.Execute(ref comm) != 0;

    }

    /// <summary>
    /// A NULL Pr, Dataultima, Richiamo or tipo leaves the property at its default (0 or
    /// DateTime.MinValue). NULL text columns come back as an empty string via DBNull.ToString.
    /// </summary>
    private dati_Vaccinazioni drToDataField(DataRow dr)
    {
        dati_Vaccinazioni item = new dati_Vaccinazioni();

        item.codice = dr["Codice"].ToString();
        if (dr["Pr"] != System.DBNull.Value) { item.pr = Convert.ToInt32(dr["Pr"]); };
        item.vaccinazione = dr["Vaccinazione"].ToString();
        if (dr["Dataultima"] != System.DBNull.Value) { item.dataultima = Convert.ToDateTime(dr["Dataultima"]); };
        if (dr["Richiamo"] != System.DBNull.Value) { item.richiamo = Convert.ToDateTime(dr["Richiamo"]); };
        item.motivo = dr["Motivo"].ToString();
        if (dr["tipo"] != System.DBNull.Value) { item.tipo = Convert.ToInt32(dr["tipo"]); };



        return item;
    }

    protected bool base_Salva(dati_Vaccinazioni item)
    {
        // An item failing IsValid returns false before any query runs.
        if (!item.IsValid()) return false;

        // The key lookup decides the path. For codice "X" and pr 3, an existing row means its
        // other columns are updated; otherwise a new row is inserted.
        if (base_getItem(item.codice, item.pr) == null)
            return inserisci(item);
        else
            return modifica(item);
    }
}

public abstract class dati_VaccinazioniBase
{
    public virtual string codice { get; set; }
    public virtual int pr { get; set; }
    public virtual string vaccinazione { get; set; }
    public virtual DateTime dataultima { get; set; }
    public virtual DateTime richiamo { get; set; }
    public virtual string motivo { get; set; }
    public virtual int tipo { get; set; }



    /// <summary>
    /// Valid when codice is non-empty and pr is nonzero. vaccinazione, motivo and the dates are not
    /// checked, so a record with an empty vaccinazione still saves.
    /// </summary>
    protected bool base_IsValid()
    {
        if (string.IsNullOrEmpty(Convert.ToString(this.codice)) || this.pr == 0)
        {
            return false;
        }
        return true;
    }
}
