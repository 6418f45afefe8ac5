/*
 * Reads, deletes and saves rows of the PiaTerDett table, locating each row by Pr and MedPresc and
 * mapping it to a dati_PiaTerDett object. Reads run through database.getDataTableFromCmd and
 * drToDataField, while deletes and writes go through database.Execute. base_Salva checks the item,
 * looks up its key with base_getItem and then calls the private inserisci or modifica. Each write
 * sets USER_UPDATE from Global.CodiceMedicoLogin and fills TIME_UPDATE and TIME_SINC with the
 * server's GETDATE().
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class PiaTerDettBase
{
	/// <summary>
	/// Deletes every row matching this Pr and MedPresc pair and reports success only when
	/// database.Execute returns non-zero.
	/// </summary>
	protected bool base_elimina(int pr, string medpresc)
	{
		SqlCommand cmd = new SqlCommand("delete from [PiaTerDett] \r\n\t\t\t\tWHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		
		cmd.Parameters["Pr"].Value = pr;
		cmd.Parameters["MedPresc"].Value = medpresc;
		return database.Execute(ref cmd) != 0;
	}
	/// <summary>
	/// Maps just the first row the select returns for Pr and MedPresc; a null result tells
	/// base_Salva to insert.
	/// </summary>
	protected dati_PiaTerDett base_getItem(int pr, string medpresc)
	{
		SqlCommand cmd = new SqlCommand("select * from [PiaTerDett] \r\n\t\t\t\tWHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		
		cmd.Parameters["Pr"].Value = pr;
		cmd.Parameters["MedPresc"].Value = medpresc;
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_PiaTerDett data = null;
		if (dt.Rows.Count > 0)
		{
			data = drToDataField(dt.Rows[0]);
		}
		return data;
	}
	protected List<dati_PiaTerDett> base_getList()
	{
		// WHERE 1=1 is true for every row, so the list holds one object per table row and is empty
		// rather than null when the table has none.
		SqlCommand cmd = new SqlCommand("select * from [PiaTerDett] \r\n\t\t\t\tWHERE 1=1 ");
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_PiaTerDett> dataList = new List<dati_PiaTerDett>();
		foreach (DataRow dr in dt.Rows)
		{
			dataList.Add(drToDataField(dr));
		}
		return dataList;
	}
	
	/// <summary>
	/// Binds nine item fields plus USER_UPDATE; only base_Salva calls it, after base_getItem
	/// returned null for the key.
	/// </summary>
	private bool inserisci(dati_PiaTerDett item)
	{
		SqlCommand cmd = new SqlCommand("insert into [PiaTerDett] ([Pr], [PianoPr], [PianoMedPresc], [IDPresidio], [DescPresidio], [QuantMax], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [UM], [Fabbisogno], [TIME_SINC])\r\n\t\t\t\t  VALUES (@Pr, @PianoPr, @PianoMedPresc, @IDPresidio, @DescPresidio, @QuantMax, @MedPresc, GETDATE(), @USER_UPDATE, @UM, @Fabbisogno, GETDATE())");
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("PianoPr", SqlDbType.Int, 4);
		cmd.Parameters.Add("PianoMedPresc", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("IDPresidio", SqlDbType.Int, 4);
		cmd.Parameters.Add("DescPresidio", SqlDbType.VarChar, 255);
		// SqlDbType.Float carries a double, matching the type of quantmax.
		cmd.Parameters.Add("QuantMax", SqlDbType.Float, 8);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("UM", SqlDbType.VarChar, 30);
		cmd.Parameters.Add("Fabbisogno", SqlDbType.VarChar, 50);
		cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		cmd.Parameters["PianoPr"].Value = database.CheckNull(item.pianopr, "-1232356");
		cmd.Parameters["PianoMedPresc"].Value = database.CheckNull(item.pianomedpresc, "-1232356");
		cmd.Parameters["IDPresidio"].Value = database.CheckNull(item.idpresidio, "-1232356");
		cmd.Parameters["DescPresidio"].Value = database.CheckNull(item.descpresidio, "-1232356");
		cmd.Parameters["QuantMax"].Value = database.CheckNull(item.quantmax, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["UM"].Value = database.CheckNull(item.um, "-1232356");
		cmd.Parameters["Fabbisogno"].Value = database.CheckNull(item.fabbisogno, "-1232356");
		return database.Execute(ref cmd) != 0;
	}
	
	
	private bool modifica(dati_PiaTerDett item)
	{
		// Pr and MedPresc appear only in WHERE. The seven other data columns and the audit columns
		// are rewritten while the row keeps its key.
		SqlCommand cmd = new SqlCommand("update [PiaTerDett] SET \r\n\t\t\t\t[PianoPr] = @PianoPr, [PianoMedPresc] = @PianoMedPresc, [IDPresidio] = @IDPresidio, [DescPresidio] = @DescPresidio, [QuantMax] = @QuantMax, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [UM] = @UM, [Fabbisogno] = @Fabbisogno, TIME_SINC = GETDATE()\r\n\t\t\t\tWHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("PianoPr", SqlDbType.Int, 4);
		cmd.Parameters.Add("PianoMedPresc", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("IDPresidio", SqlDbType.Int, 4);
		cmd.Parameters.Add("DescPresidio", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("QuantMax", SqlDbType.Float, 8);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("UM", SqlDbType.VarChar, 30);
		cmd.Parameters.Add("Fabbisogno", SqlDbType.VarChar, 50);
		cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		cmd.Parameters["PianoPr"].Value = database.CheckNull(item.pianopr, "-1232356");
		cmd.Parameters["PianoMedPresc"].Value = database.CheckNull(item.pianomedpresc, "-1232356");
		cmd.Parameters["IDPresidio"].Value = database.CheckNull(item.idpresidio, "-1232356");
		cmd.Parameters["DescPresidio"].Value = database.CheckNull(item.descpresidio, "-1232356");
		cmd.Parameters["QuantMax"].Value = database.CheckNull(item.quantmax, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["UM"].Value = database.CheckNull(item.um, "-1232356");
		cmd.Parameters["Fabbisogno"].Value = database.CheckNull(item.fabbisogno, "-1232356");
		
		return database.Execute(ref cmd) != 0;
		
	}
	
	/// <summary>
	/// Int and float columns are read only when not NULL and otherwise stay 0, while text columns
	/// use ToString and turn NULL into an empty string. A row with a NULL IDPresidio therefore
	/// comes back with idpresidio 0.
	/// </summary>
	private dati_PiaTerDett drToDataField(DataRow dr)
	{
		dati_PiaTerDett recordDati = new dati_PiaTerDett();	
		if (dr["Pr"] != DBNull.Value)
		{
			recordDati.pr = Convert.ToInt32(dr["Pr"]);
		}
		
		if (dr["PianoPr"] != DBNull.Value)
		{
			recordDati.pianopr = Convert.ToInt32(dr["PianoPr"]);
		}
		
		recordDati.pianomedpresc = dr["PianoMedPresc"].ToString();
		
		if (dr["IDPresidio"] != DBNull.Value)
		{
			recordDati.idpresidio = Convert.ToInt32(dr["IDPresidio"]);
		}
		
		recordDati.descpresidio = dr["DescPresidio"].ToString();
		
		if (dr["QuantMax"] != DBNull.Value)
		{
			recordDati.quantmax = Convert.ToDouble(dr["QuantMax"]);
		}
		
		recordDati.medpresc = dr["MedPresc"].ToString();
		
		recordDati.um = dr["UM"].ToString();
		
		recordDati.fabbisogno = dr["Fabbisogno"].ToString();
		
		return recordDati;
	}
		
	
	/// <summary>
	/// Returns false without a query when item.IsValid() fails. Otherwise an existing Pr and
	/// MedPresc row is updated through modifica, and a missing one is inserted through inserisci.
	/// </summary>
	protected bool base_Salva(dati_PiaTerDett item)
	{
		if(item.IsValid() == false) { return false; }
		
		if (base_getItem(item.pr, item.medpresc) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
	
}
