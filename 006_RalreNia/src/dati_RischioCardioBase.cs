/*
 * Maps the RischioCardio table, one row per UID with a Codice, and defines dati_RischioCardioBase
 * as the in-memory form of a row. A row holds the pressione, colesterolototale and colesterolohdl
 * integers, each with its own date column, plus the fumo and ipertensione bit flags and a float
 * rischio. RischioCardioBase runs parameterized commands through the database helper and maps rows
 * back with drToDataField. base_Salva validates the item, checks the UID with base_getItem and
 * then inserts or updates. base_getList returns every row or only one Codice's rows.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;


public abstract class RischioCardioBase
{
    protected bool base_elimina(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [RischioCardio] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		

		cmd.Parameters["UID"].Value = uid;
		

		// Returns true only when Execute gives a non-zero result, so a UID that is not stored
		// yields false.
		return (database.Execute(ref cmd) != 0);
    }

	protected dati_RischioCardio base_getItem(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [RischioCardio] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		

		cmd.Parameters["UID"].Value = uid;
		

		DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_RischioCardio recordFound = null;

        // Only the first row is mapped, and null tells base_Salva that the UID is new.
        if(dt.Rows.Count > 0)
        {
			recordFound = drToDataField(dt.Rows[0]);
        }

        return recordFound;
    }

	protected List<dati_RischioCardio> base_getList(string codice)
    {		
		SqlCommand cmd = new SqlCommand(@"select * from [RischioCardio] 
				WHERE 1=1 ");

		// A null, "" or "-1" code returns every row. Any other value is an exact match on
		// Codice.
		if(codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			cmd.CommandText += " AND [RischioCardio].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}
		
		DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_RischioCardio> lst = new List<dati_RischioCardio>();

        foreach(DataRow dr in dt.Rows)
        {
			lst.Add(drToDataField(dr));
        }

        return lst;
    }

    private bool inserisci(dati_RischioCardio item)
    {
		// rischio is stored as a SQL float to match the double property. The value comes from the
		// item and is not computed anywhere in this file.
		SqlCommand cmd = new SqlCommand(@"insert into [RischioCardio] ([UID], [Codice], [DataArchivio], [pressione], [DataPressione], [colesterolototale], [DataColTot], [colesterolohdl], [DataColHDL], [fumo], [ipertensione], [rischio], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataArchivio, @pressione, @DataPressione, @colesterolototale, @DataColTot, @colesterolohdl, @DataColHDL, @fumo, @ipertensione, @rischio, GETDATE(), @USER_UPDATE, GETDATE())");
														
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("DataArchivio", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("pressione", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataPressione", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("colesterolototale", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataColTot", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("colesterolohdl", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataColHDL", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("fumo", SqlDbType.Bit, 2);
		cmd.Parameters.Add("ipertensione", SqlDbType.Bit, 2);
		cmd.Parameters.Add("rischio", SqlDbType.Float, 8);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		

		cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["DataArchivio"].Value = database.CheckNull(item.dataarchivio,"-1232356");
		cmd.Parameters["pressione"].Value = database.CheckNull(item.pressione,"-1232356");
		cmd.Parameters["DataPressione"].Value = database.CheckNull(item.datapressione,"-1232356");
		cmd.Parameters["colesterolototale"].Value = database.CheckNull(item.colesterolototale,"-1232356");
		cmd.Parameters["DataColTot"].Value = database.CheckNull(item.datacoltot,"-1232356");
		cmd.Parameters["colesterolohdl"].Value = database.CheckNull(item.colesterolohdl,"-1232356");
		cmd.Parameters["DataColHDL"].Value = database.CheckNull(item.datacolhdl,"-1232356");
		cmd.Parameters["fumo"].Value = database.CheckNull(item.fumo,"-1232356");
		cmd.Parameters["ipertensione"].Value = database.CheckNull(item.ipertensione,"-1232356");
		cmd.Parameters["rischio"].Value = database.CheckNull(item.rischio,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		

        return (database.Execute(ref cmd) != 0);
    }

    private bool modifica(dati_RischioCardio item)
    {
		// Codice is in the SET list, so an update can assign the row to another code while the UID
		// stays fixed.
		SqlCommand cmd = new SqlCommand(@"update [RischioCardio] SET 
				[Codice] = @Codice, [DataArchivio] = @DataArchivio, [pressione] = @pressione, [DataPressione] = @DataPressione, [colesterolototale] = @colesterolototale, [DataColTot] = @DataColTot, [colesterolohdl] = @colesterolohdl, [DataColHDL] = @DataColHDL, [fumo] = @fumo, [ipertensione] = @ipertensione, [rischio] = @rischio, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
														
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("DataArchivio", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("pressione", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataPressione", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("colesterolototale", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataColTot", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("colesterolohdl", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataColHDL", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("fumo", SqlDbType.Bit, 2);
		cmd.Parameters.Add("ipertensione", SqlDbType.Bit, 2);
		cmd.Parameters.Add("rischio", SqlDbType.Float, 8);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		
		
		cmd.Parameters["UID"].Value = item.uid;
		cmd.Parameters["Codice"].Value = item.codice;
		cmd.Parameters["DataArchivio"].Value = database.CheckNull(item.dataarchivio, "-1232356");
		cmd.Parameters["pressione"].Value = item.pressione;
		cmd.Parameters["DataPressione"].Value = database.CheckNull(item.datapressione, "-1232356");
		cmd.Parameters["colesterolototale"].Value = item.colesterolototale;
		cmd.Parameters["DataColTot"].Value = database.CheckNull(item.datacoltot, "-1232356");
		cmd.Parameters["colesterolohdl"].Value = item.colesterolohdl;
		cmd.Parameters["DataColHDL"].Value = database.CheckNull(item.datacolhdl, "-1232356");
		cmd.Parameters["fumo"].Value = item.fumo;
		cmd.Parameters["ipertensione"].Value = item.ipertensione;
		cmd.Parameters["rischio"].Value = item.rischio;
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return (database.Execute(ref cmd) != 0);
    }

    private dati_RischioCardio drToDataField(DataRow dr)
    {
        dati_RischioCardio campo = new dati_RischioCardio();

		// A NULL in any non-text column leaves that property at its default: Guid.Empty, 0,
		// DateTime.MinValue, false or 0.0. A missing value and a stored zero therefore load the
		// same way.
		if(dr["UID"] != DBNull.Value)
			campo.uid = Guid.Parse(dr["UID"].ToString());
		// Codice is read with ToString, so a NULL code becomes an empty string rather than null.
		campo.codice = dr["Codice"].ToString();
		if(dr["DataArchivio"] != DBNull.Value)
			campo.dataarchivio = Convert.ToDateTime(dr["DataArchivio"]);
		if(dr["pressione"] != DBNull.Value)
			campo.pressione = Convert.ToInt32(dr["pressione"]);
		if(dr["DataPressione"] != DBNull.Value)
			campo.datapressione = Convert.ToDateTime(dr["DataPressione"]);
		if(dr["colesterolototale"] != DBNull.Value)
			campo.colesterolototale = Convert.ToInt32(dr["colesterolototale"]);
		if(dr["DataColTot"] != DBNull.Value)
			campo.datacoltot = Convert.ToDateTime(dr["DataColTot"]);
		if(dr["colesterolohdl"] != DBNull.Value)
			campo.colesterolohdl = Convert.ToInt32(dr["colesterolohdl"]);
		if(dr["DataColHDL"] != DBNull.Value)
			campo.datacolhdl = Convert.ToDateTime(dr["DataColHDL"]);
		if(dr["fumo"] != DBNull.Value)
			campo.fumo = Convert.ToBoolean(dr["fumo"]);
		if(dr["ipertensione"] != DBNull.Value)
			campo.ipertensione = Convert.ToBoolean(dr["ipertensione"]);
		if(dr["rischio"] != DBNull.Value)
			campo.rischio = Convert.ToDouble(dr["rischio"]);
		return campo;
    }

    protected bool base_Salva(dati_RischioCardio item)
    {
        if(!item.IsValid()) return false;

        // The lookup runs before the write. An existing UID is updated through modifica, and any
        // other UID is inserted through inserisci.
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


/// <summary>
/// Represents one RischioCardio row. The properties are virtual so a derived class can override
/// them.
/// </summary>
public abstract class dati_RischioCardioBase
{
	public virtual Guid uid { get; set; }
	public virtual string codice { get; set; }
	/// <summary>
	/// Each measured value has its own date property: pressione goes with datapressione,
	/// colesterolototale with datacoltot and colesterolohdl with datacolhdl, matching the column
	/// pairs in the SQL.
	/// </summary>
	public virtual DateTime dataarchivio { get; set; }
	public virtual int pressione { get; set; }
	public virtual DateTime datapressione { get; set; }
	public virtual int colesterolototale { get; set; }
	public virtual DateTime datacoltot { get; set; }
	public virtual int colesterolohdl { get; set; }
	public virtual DateTime datacolhdl { get; set; }
	public virtual bool fumo { get; set; }
	public virtual bool ipertensione { get; set; }
	public virtual double rischio { get; set; }
	
	protected bool base_IsValid()
	{
		// Only uid and codice are checked. Every measurement, date and flag can be left at its
		// default and still pass.
		if(uid == Guid.Empty || string.IsNullOrEmpty(Convert.ToString(codice))) return false;
		return true;
	}
	
}
