/*
 * Data access for the ValMentale table, where each row is identified by Codice and Anno and
 * carries twelve bit columns named 1 to 12 plus an int Valutazione. Those numbered columns map to
 * the boolean properties field1 to field12, both in the SQL parameters and in drToDataField.
 * Derived classes call the protected base_ methods. base_Salva runs IsValid, looks the key up with
 * base_getItem, then calls the private inserisci or modifica. Both writes stamp TIME_UPDATE and
 * TIME_SINC with the server's GETDATE() and USER_UPDATE with Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;
using SOLBETORSalute.classi.usr;

public abstract class ValMentaleBase
{
    protected bool base_elimina(string codice, int anno)
    {
        SqlCommand comm = new SqlCommand(@"delete from [ValMentale] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Anno", SqlDbType.Int, 4);


        comm.Parameters["Codice"].Value = codice;
        comm.Parameters["Anno"].Value = anno;


        // Removes the row for this Codice and Anno. It returns true only if database.Execute
        // returns nonzero, so a missing row yields false.
        return database.Execute(ref comm) != 0;
    }

    protected dati_ValMentale base_getItem(string codice, int anno)
    {
        SqlCommand comm = new SqlCommand(@"select * from [ValMentale] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("Anno", SqlDbType.Int, 4);


        comm.Parameters["Codice"].Value = codice;
        comm.Parameters["Anno"].Value = anno;


        // Takes only the first row. When none matches the result is null, which base_Salva uses to
        // decide on an insert.
        DataTable dt = database.getDataTableFromCmd(ref comm);
        dati_ValMentale item = null;
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }

    protected List<dati_ValMentale> base_getList(string codice)
    {
        SqlCommand comm = new SqlCommand(@"select * from [ValMentale] 
				WHERE 1=1 ");
        // A null, empty or "-1" codice leaves the query unfiltered, returning the rows of every
        // Codice. The list is empty, not null, when nothing matches.
        if (!(codice == null || codice.ToString() == "" || codice.ToString() == "-1"))
        {
            // Exact match on Codice, with the value passed as a parameter.
            comm.CommandText += " AND [ValMentale].Codice = @codice";
            comm.Parameters.Add("codice", SqlDbType.VarChar, 16);
            comm.Parameters["codice"].Value = codice;
        }

        DataTable dt = database.getDataTableFromCmd(ref comm);
        List<dati_ValMentale> allItems = new List<dati_ValMentale>();
        foreach (DataRow dr in dt.Rows)
        {
            allItems.Add(drToDataField(dr));
        }
        return allItems;
    }

    /// <summary>
    /// Writes a new row only after base_Salva found no existing Codice and Anno pair. All item
    /// values, including the twelve booleans, pass through database.CheckNull.
    /// </summary>
    private bool inserisci(dati_ValMentale item)
    {
        // The column names [1] to [12] must be bracketed in T-SQL because they start with a digit.
        // Each pairs with a parameter of the same digits, so @1 feeds [1] from field1.
        SqlCommand comm = new SqlCommand(@"insert into [ValMentale] ([Codice], [1], [2], [3], [4], [5], [6], [7], [8], [9], [10], [11], [12], [Valutazione], [TIME_UPDATE], [USER_UPDATE], [Anno], [TIME_SINC])
				  VALUES (@Codice, @1, @2, @3, @4, @5, @6, @7, @8, @9, @10, @11, @12, @Valutazione, GETDATE(), @USER_UPDATE, @Anno, GETDATE())");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("1", SqlDbType.Bit, 2);
        comm.Parameters.Add("2", SqlDbType.Bit, 2);
        comm.Parameters.Add("3", SqlDbType.Bit, 2);
        comm.Parameters.Add("4", SqlDbType.Bit, 2);
        comm.Parameters.Add("5", SqlDbType.Bit, 2);
        comm.Parameters.Add("6", SqlDbType.Bit, 2);
        comm.Parameters.Add("7", SqlDbType.Bit, 2);
        comm.Parameters.Add("8", SqlDbType.Bit, 2);
        comm.Parameters.Add("9", SqlDbType.Bit, 2);
        comm.Parameters.Add("10", SqlDbType.Bit, 2);
        comm.Parameters.Add("11", SqlDbType.Bit, 2);
        comm.Parameters.Add("12", SqlDbType.Bit, 2);
        // Valutazione and Anno are sent as Int. Anno is part of the key, so it must equal the
        // value the row was looked up with.
        comm.Parameters.Add("Valutazione", SqlDbType.Int, 4);
        comm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        comm.Parameters.Add("Anno", SqlDbType.Int, 4);


        comm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        comm.Parameters["1"].Value = database.CheckNull(item.field1, "-1232356");
        comm.Parameters["2"].Value = database.CheckNull(item.field2, "-1232356");
        comm.Parameters["3"].Value = database.CheckNull(item.field3, "-1232356");
        comm.Parameters["4"].Value = database.CheckNull(item.field4, "-1232356");
        comm.Parameters["5"].Value = database.CheckNull(item.field5, "-1232356");
        comm.Parameters["6"].Value = database.CheckNull(item.field6, "-1232356");
        comm.Parameters["7"].Value = database.CheckNull(item.field7, "-1232356");
        comm.Parameters["8"].Value = database.CheckNull(item.field8, "-1232356");
        comm.Parameters["9"].Value = database.CheckNull(item.field9, "-1232356");
        comm.Parameters["10"].Value = database.CheckNull(item.field10, "-1232356");
        comm.Parameters["11"].Value = database.CheckNull(item.field11, "-1232356");
        comm.Parameters["12"].Value = database.CheckNull(item.field12, "-1232356");
        comm.Parameters["Valutazione"].Value = database.CheckNull(item.valutazione, "-1232356");
        comm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        comm.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");



        return database.Execute(ref comm) != 0;
    }

    private bool modifica(dati_ValMentale item)
    {
        // Updates the twelve flags and Valutazione in place. Codice and Anno appear only in the
        // WHERE clause, so this cannot move a row to a different Codice or Anno.
        SqlCommand comm = new SqlCommand(@"update [ValMentale] SET 
				[1] = @1, [2] = @2, [3] = @3, [4] = @4, [5] = @5, [6] = @6, [7] = @7, [8] = @8, [9] = @9, [10] = @10, [11] = @11, [12] = @12, [Valutazione] = @Valutazione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
        comm.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        comm.Parameters.Add("1", SqlDbType.Bit, 2);
        comm.Parameters.Add("2", SqlDbType.Bit, 2);
        comm.Parameters.Add("3", SqlDbType.Bit, 2);
        comm.Parameters.Add("4", SqlDbType.Bit, 2);
        comm.Parameters.Add("5", SqlDbType.Bit, 2);
        comm.Parameters.Add("6", SqlDbType.Bit, 2);
        comm.Parameters.Add("7", SqlDbType.Bit, 2);
        comm.Parameters.Add("8", SqlDbType.Bit, 2);
        comm.Parameters.Add("9", SqlDbType.Bit, 2);
        comm.Parameters.Add("10", SqlDbType.Bit, 2);
        comm.Parameters.Add("11", SqlDbType.Bit, 2);
        comm.Parameters.Add("12", SqlDbType.Bit, 2);
        comm.Parameters.Add("Valutazione", SqlDbType.Int, 4);
        comm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        comm.Parameters.Add("Anno", SqlDbType.Int, 4);


        // The parameters mirror inserisci one for one, including CheckNull on every item value, so
        // both statements take the same item shape.
        comm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        comm.Parameters["1"].Value = database.CheckNull(item.field1, "-1232356");
        comm.Parameters["2"].Value = database.CheckNull(item.field2, "-1232356");
        comm.Parameters["3"].Value = database.CheckNull(item.field3, "-1232356");
        comm.Parameters["4"].Value = database.CheckNull(item.field4, "-1232356");
        comm.Parameters["5"].Value = database.CheckNull(item.field5, "-1232356");
        comm.Parameters["6"].Value = database.CheckNull(item.field6, "-1232356");
        comm.Parameters["7"].Value = database.CheckNull(item.field7, "-1232356");
        comm.Parameters["8"].Value = database.CheckNull(item.field8, "-1232356");
        comm.Parameters["9"].Value = database.CheckNull(item.field9, "-1232356");
        comm.Parameters["10"].Value = database.CheckNull(item.field10, "-1232356");
        comm.Parameters["11"].Value = database.CheckNull(item.field11, "-1232356");
        comm.Parameters["12"].Value = database.CheckNull(item.field12, "-1232356");
        comm.Parameters["Valutazione"].Value = database.CheckNull(item.valutazione, "-1232356");
        comm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        comm.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");



        return database.Execute(ref comm) != 0;

    }

    /// <summary>
    /// Builds a fresh item from one row. A NULL flag leaves its field at false, and a NULL
    /// Valutazione or Anno leaves 0, so afterwards NULL cannot be told apart from false or 0.
    /// </summary>
    private dati_ValMentale drToDataField(DataRow dr)
    {
        dati_ValMentale item = new dati_ValMentale();

        item.codice = dr["Codice"].ToString();
        // Column "1" is read into field1, "2" into field2, and so on. Convert.ToBoolean turns each
        // bit value into true or false.
        if (dr["1"] != System.DBNull.Value) { item.field1 = Convert.ToBoolean(dr["1"]); };
        if (dr["2"] != System.DBNull.Value) { item.field2 = Convert.ToBoolean(dr["2"]); };
        if (dr["3"] != System.DBNull.Value) { item.field3 = Convert.ToBoolean(dr["3"]); };
        if (dr["4"] != System.DBNull.Value) { item.field4 = Convert.ToBoolean(dr["4"]); };
        if (dr["5"] != System.DBNull.Value) { item.field5 = Convert.ToBoolean(dr["5"]); };
        if (dr["6"] != System.DBNull.Value) { item.field6 = Convert.ToBoolean(dr["6"]); };
        if (dr["7"] != System.DBNull.Value) { item.field7 = Convert.ToBoolean(dr["7"]); };
        if (dr["8"] != System.DBNull.Value) { item.field8 = Convert.ToBoolean(dr["8"]); };
        if (dr["9"] != System.DBNull.Value) { item.field9 = Convert.ToBoolean(dr["9"]); };
        if (dr["10"] != System.DBNull.Value) { item.field10 = Convert.ToBoolean(dr["10"]); };
        if (dr["11"] != System.DBNull.Value) { item.field11 = Convert.ToBoolean(dr["11"]); };
        if (dr["12"] != System.DBNull.Value) { item.field12 = Convert.ToBoolean(dr["12"]); };
        if (dr["Valutazione"] != System.DBNull.Value) { item.valutazione = Convert.ToInt32(dr["Valutazione"]); };
        if (dr["Anno"] != System.DBNull.Value) { item.anno = Convert.ToInt32(dr["Anno"]); };



        return item;
    }

    protected bool base_Salva(dati_ValMentale item)
    {
        // Returns false with no database call when IsValid rejects the item.
        if (!item.IsValid()) return false;

        // For example, with codice "A1" and anno 3: if base_getItem finds that pair, modifica
        // overwrites the flags; otherwise inserisci adds the row.
        if (base_getItem(item.codice, item.anno) == null)
            return inserisci(item);
        else
            return modifica(item);
    }
}

/// <summary>
/// Holds one ValMentale row: Codice and Anno as key, twelve flags, and an int Valutazione. All
/// properties are virtual, so a derived class may override them.
/// </summary>
public abstract class dati_ValMentaleBase
{
    public virtual string codice { get; set; }
    public virtual bool field1 { get; set; }
    public virtual bool field2 { get; set; }
    public virtual bool field3 { get; set; }
    public virtual bool field4 { get; set; }
    public virtual bool field5 { get; set; }
    public virtual bool field6 { get; set; }
    public virtual bool field7 { get; set; }
    public virtual bool field8 { get; set; }
    public virtual bool field9 { get; set; }
    public virtual bool field10 { get; set; }
    public virtual bool field11 { get; set; }
    public virtual bool field12 { get; set; }
    public virtual int valutazione { get; set; }
    public virtual int anno { get; set; }



    /// <summary>
    /// Valid only when codice is non-empty and anno is nonzero. The flags and valutazione are not
    /// checked, so an all-false row with valutazione 0 still passes.
    /// </summary>
    protected bool base_IsValid()
    {
        if (string.IsNullOrEmpty(Convert.ToString(this.codice)) || this.anno == 0)
        {
            return false;
        }
        return true;
    }
}
