/*
 * Data access for the VGenerale table, whose rows are identified by the pair Codice and Prog. A
 * derived class calls the protected base_ methods. Reads pass each DataRow through drToDataField,
 * and base_Salva runs the item's IsValid, then looks the key up with base_getItem to choose
 * between the private inserisci and modifica. Both writes stamp TIME_UPDATE and TIME_SINC with the
 * server's GETDATE() and USER_UPDATE with Global.CodiceMedicoLogin, so callers never set those
 * columns.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;
using SOLBETORSalute.classi.usr;

public abstract class VGeneraleBase
{
    protected bool base_elimina(string codice, int prog)
    {
        SqlCommand comm = new SqlCommand(@"delete from [VGenerale] 
				WHERE [Codice] = @Codice AND [Prog] = @Prog");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Prog", SqlDbType.Int, 4);


        comm.Parameters["Codice"].Value = codice;
        comm.Parameters["Prog"].Value = prog;


        // True only when database.Execute returns a nonzero value, so deleting a key with no
        // matching row yields false.
        return database.Execute(ref comm) != 0;
    }

    protected dati_VGenerale base_getItem(string codice, int prog)
    {
        SqlCommand comm = new SqlCommand(@"select * from [VGenerale] 
				WHERE [Codice] = @Codice AND [Prog] = @Prog");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Prog", SqlDbType.Int, 4);


        comm.Parameters["Codice"].Value = codice;
        comm.Parameters["Prog"].Value = prog;


        // Only the first row is mapped. With no match the method returns null, which base_Salva
        // reads as a key not yet stored.
        DataTable dt = database.getDataTableFromCmd(ref comm);
        dati_VGenerale item = null;
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }

    protected List<dati_VGenerale> base_getList(string codice)
    {
        SqlCommand comm = new SqlCommand(@"select * from [VGenerale] 
				WHERE 1=1 ");
        // A null, empty or "-1" codice adds no filter, so the list covers the whole table. Any
        // other value appends an exact Codice match to the WHERE 1=1 stub.
        if (!(codice == null || codice.ToString() == "" || codice.ToString() == "-1"))
        {
            comm.CommandText += " AND [VGenerale].Codice = @codice";
            comm.Parameters.Add("codice", SqlDbType.VarChar, 16);
            comm.Parameters["codice"].Value = codice;
        }

        DataTable dt = database.getDataTableFromCmd(ref comm);
        List<dati_VGenerale> allItems = new List<dati_VGenerale>();
        foreach (DataRow dr in dt.Rows)
        {
            allItems.Add(drToDataField(dr));
        }
        return allItems;
    }

    /// <summary>
    /// Called only from base_Salva after the key lookup found nothing. The item supplies Codice and
    /// Prog, while both timestamps come from the server.
    /// </summary>
    private bool inserisci(dati_VGenerale item)
    {
        SqlCommand comm = new SqlCommand(@"insert into [VGenerale] ([Codice], [Data], [Descr], [Prog], [TIME_UPDATE], [USER_UPDATE], [Tipo], [TIME_SINC])
				  VALUES (@Codice, @Data, @Descr, @Prog, GETDATE(), @USER_UPDATE, @Tipo, GETDATE())");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Data", SqlDbType.DateTime, 16);
        comm.Parameters.Add("Descr", SqlDbType.VarChar, int.MaxValue);
        comm.Parameters.Add("Prog", SqlDbType.Int, 4);
        comm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        comm.Parameters.Add("Tipo", SqlDbType.VarChar, 10);


        comm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        comm.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
        comm.Parameters["Descr"].Value = database.CheckNull(item.descr, "-1232356");
        comm.Parameters["Prog"].Value = database.CheckNull(item.prog, "-1232356");
        comm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        comm.Parameters["Tipo"].Value = database.CheckNull(item.tipo, "-1232356");



        return database.Execute(ref comm) != 0;
    }

    /// <summary>
    /// Codice and Prog appear only in the WHERE clause, so an update never moves a row to another
    /// key. Changing the key means elimina followed by Salva.
    /// </summary>
    private bool modifica(dati_VGenerale item)
    {
        SqlCommand comm = new SqlCommand(@"update [VGenerale] SET 
				[Data] = @Data, [Descr] = @Descr, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Tipo] = @Tipo, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Prog] = @Prog");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Data", SqlDbType.DateTime, 16);
        comm.Parameters.Add("Descr", SqlDbType.VarChar, int.MaxValue);
        comm.Parameters.Add("Prog", SqlDbType.Int, 4);
        comm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        comm.Parameters.Add("Tipo", SqlDbType.VarChar, 10);


        comm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        comm.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
        comm.Parameters["Descr"].Value = database.CheckNull(item.descr, "-1232356");
        comm.Parameters["Prog"].Value = database.CheckNull(item.prog, "-1232356");
        comm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        comm.Parameters["Tipo"].Value = database.CheckNull(item.tipo, "-1232356");



        return database.Execute(ref comm) != 0;

    }

    /// <summary>
    /// Maps one row to a new item. A DBNull Data or Prog leaves the property at its default
    /// (DateTime.MinValue or 0), and NULL string columns become an empty string because
    /// DBNull.ToString returns one.
    /// </summary>
    private dati_VGenerale drToDataField(DataRow dr)
    {
        dati_VGenerale item = new dati_VGenerale();

        item.codice = dr["Codice"].ToString();
        if (dr["Data"] != System.DBNull.Value) { item.data = Convert.ToDateTime(dr["Data"]); };
        item.descr = dr["Descr"].ToString();
        if (dr["Prog"] != System.DBNull.Value) { item.prog = Convert.ToInt32(dr["Prog"]); };
        item.tipo = dr["Tipo"].ToString();



        return item;
    }

    protected bool base_Salva(dati_VGenerale item)
    {
        // An invalid item returns false without touching the database, so false from Salva can
        // mean either a rejected item or a write that affected nothing.
        if (!item.IsValid()) return false;

        if (base_getItem(item.codice, item.prog) == null)
            return inserisci(item);
        else
            return modifica(item);
    }
}

public abstract class dati_VGeneraleBase
{
    public virtual string codice { get; set; }
    public virtual DateTime data { get; set; }
    public virtual string descr { get; set; }
    public virtual int prog { get; set; }
    public virtual string tipo { get; set; }



    /// <summary>
    /// Requires a non-empty codice and descr and a nonzero prog. For example, codice "A1", descr
    /// "x", prog 0 fails, and so would a row read back whose Prog was NULL, because drToDataField
    /// leaves prog at 0.
    /// </summary>
    protected bool base_IsValid()
    {
        if (string.IsNullOrEmpty(Convert.ToString(this.codice)) || string.IsNullOrEmpty(Convert.ToString(this.descr)) || this.prog == 0)
        {
            return false;
        }
        return true;
    }
}
