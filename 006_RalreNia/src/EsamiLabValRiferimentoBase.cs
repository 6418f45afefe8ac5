/*
 * Loads and stores rows of the EsamiLabValRiferimento table keyed by Codice, and maps each DataRow
 * to a dati_EsamiLabValRiferimento in drToDataField. Subclasses use the protected base_ methods.
 * base_getList can filter by a code substring. base_Salva checks IsValid, then asks base_getItem
 * whether the code exists to pick the private inserisci or modifica. All commands run through the
 * shared database helper with typed parameters. Writes stamp TIME_UPDATE and TIME_SINC from the
 * server clock and USER_UPDATE from Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;

public abstract class EsamiLabValRiferimentoBase
{
	/// <summary>
	/// Removes the rows with this Codice. The result is true only when database.Execute returns a
	/// nonzero value, so a missing code gives false.
	/// </summary>
	protected bool base_elimina(String codice)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [EsamiLabValRiferimento] 
				WHERE [Codice] = @Codice");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 10);

		cmd.Parameters["Codice"].Value = codice;

		int n;
		n = database.Execute(ref cmd);
		return n != 0;
	}
	/// <summary>
	/// Gives the first row matching the code, or null when none does; base_Salva treats null as
	/// meaning an insert is needed.
	/// </summary>
	protected dati_EsamiLabValRiferimento base_getItem(String codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [EsamiLabValRiferimento] 
				WHERE [Codice] = @Codice");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 10);

		cmd.Parameters["Codice"].Value = codice;

		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_EsamiLabValRiferimento retValue = null;
		if (dt.Rows.Count > 0)
		{
			retValue = drToDataField(dt.Rows[0]);
		}
		return retValue;
	}
	/// <summary>
	/// The query is built in steps. WHERE 1=1 lets the optional condition be appended with AND
	/// without checking whether it is the first.
	/// </summary>
	protected List<dati_EsamiLabValRiferimento> base_getList(String codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [EsamiLabValRiferimento] 
				WHERE 1=1 ");
		// Null, an empty string and "-1" all mean no filter and return every row; any other value
		// restricts the list.
		if (codice != null && !(codice.ToString() == "") &&  !(codice.ToString() == "-1"))
		{
			// The parameter is joined to the wildcards inside the SQL, so the match is a substring
			// search: "GL" finds both "GLU1" and "XGL". Characters such as % or _ in the argument
			// act as LIKE wildcards.
			cmd.CommandText += " AND [EsamiLabValRiferimento].Codice LIKE '%' + @codice + '%'";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 10);
			cmd.Parameters["codice"].Value = codice;
		}
				
		DataTable dt = database.getDataTableFromCmd(ref cmd);

		List<dati_EsamiLabValRiferimento> list = new List<dati_EsamiLabValRiferimento>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
		return list;
	}
	
	/// <summary>
	/// Writes a full new row, with both timestamps from GETDATE() on the server. Note is declared
	/// with size Int32.MaxValue, so the parameter does not cap its length.
	/// </summary>
	private bool inserisci(dati_EsamiLabValRiferimento item)
	{
		SqlCommand cmd = new SqlCommand(@"insert into [EsamiLabValRiferimento] ([Codice], [Descrizione], [Prezzo], [Ticket], [CodeRis], [MaxUomo], [MinUomo], [MaxDonna], [MinDonna], [UnitàMisura], [Sub], [DescAlias], [TIME_UPDATE], [USER_UPDATE], [Note], [Priorita], [TIME_SINC])
				  VALUES (@Codice, @Descrizione, @Prezzo, @Ticket, @CodeRis, @MaxUomo, @MinUomo, @MaxDonna, @MinDonna, @UnitàMisura, @Sub, @DescAlias, GETDATE(), @USER_UPDATE, @Note, @Priorita, GETDATE())");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 10);
cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, 255);
cmd.Parameters.Add("Prezzo", SqlDbType.VarChar, 10);
cmd.Parameters.Add("Ticket", SqlDbType.Int, 4);
cmd.Parameters.Add("CodeRis", SqlDbType.Int, 4);
cmd.Parameters.Add("MaxUomo", SqlDbType.Float, 8);
cmd.Parameters.Add("MinUomo", SqlDbType.Float, 8);
cmd.Parameters.Add("MaxDonna", SqlDbType.Float, 8);
cmd.Parameters.Add("MinDonna", SqlDbType.Float, 8);
cmd.Parameters.Add("UnitàMisura", SqlDbType.VarChar, 15);
cmd.Parameters.Add("Sub", SqlDbType.Bit, 2);
cmd.Parameters.Add("DescAlias", SqlDbType.VarChar, 255);
cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
cmd.Parameters.Add("Note", SqlDbType.VarChar, Int32.MaxValue);
cmd.Parameters.Add("Priorita", SqlDbType.Int, 4);


		// Each value goes through database.CheckNull with one shared second argument, the numeric
		// and bit fields included; USER_UPDATE alone comes straight from the login code.
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
cmd.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo, "-1232356");
cmd.Parameters["Ticket"].Value = database.CheckNull(item.ticket, "-1232356");
cmd.Parameters["CodeRis"].Value = database.CheckNull(item.coderis, "-1232356");
cmd.Parameters["MaxUomo"].Value = database.CheckNull(item.maxuomo, "-1232356");
cmd.Parameters["MinUomo"].Value = database.CheckNull(item.minuomo, "-1232356");
cmd.Parameters["MaxDonna"].Value = database.CheckNull(item.maxdonna, "-1232356");
cmd.Parameters["MinDonna"].Value = database.CheckNull(item.mindonna, "-1232356");
cmd.Parameters["UnitàMisura"].Value = database.CheckNull(item.unitàmisura, "-1232356");
cmd.Parameters["Sub"].Value = database.CheckNull(item.sub, "-1232356");
cmd.Parameters["DescAlias"].Value = database.CheckNull(item.descalias, "-1232356");
cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
cmd.Parameters["Priorita"].Value = database.CheckNull(item.priorita, "-1232356");

		int n;
		n = database.Execute(ref cmd);
		return n != 0;
	}
	/// <summary>
	/// Codice is used only in the WHERE clause, so it is never rewritten. As in the insert, the
	/// values go through CheckNull.
	/// </summary>
	private bool modifica(dati_EsamiLabValRiferimento item)
	{
		SqlCommand cmd = new SqlCommand(@"update [EsamiLabValRiferimento] SET 
				[Descrizione] = @Descrizione, [Prezzo] = @Prezzo, [Ticket] = @Ticket, [CodeRis] = @CodeRis, [MaxUomo] = @MaxUomo, [MinUomo] = @MinUomo, [MaxDonna] = @MaxDonna, [MinDonna] = @MinDonna, [UnitàMisura] = @UnitàMisura, [Sub] = @Sub, [DescAlias] = @DescAlias, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Note] = @Note, [Priorita] = @Priorita, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice");
		// This list repeats the one in inserisci, so a width or type changed in one command must
		// be changed in the other.
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 10);
cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, 255);
cmd.Parameters.Add("Prezzo", SqlDbType.VarChar, 10);
cmd.Parameters.Add("Ticket", SqlDbType.Int, 4);
cmd.Parameters.Add("CodeRis", SqlDbType.Int, 4);
cmd.Parameters.Add("MaxUomo", SqlDbType.Float, 8);
cmd.Parameters.Add("MinUomo", SqlDbType.Float, 8);
cmd.Parameters.Add("MaxDonna", SqlDbType.Float, 8);
cmd.Parameters.Add("MinDonna", SqlDbType.Float, 8);
cmd.Parameters.Add("UnitàMisura", SqlDbType.VarChar, 15);
cmd.Parameters.Add("Sub", SqlDbType.Bit, 2);
cmd.Parameters.Add("DescAlias", SqlDbType.VarChar, 255);
cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
cmd.Parameters.Add("Note", SqlDbType.VarChar, Int32.MaxValue);
cmd.Parameters.Add("Priorita", SqlDbType.Int, 4);


		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
cmd.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo, "-1232356");
cmd.Parameters["Ticket"].Value = database.CheckNull(item.ticket, "-1232356");
cmd.Parameters["CodeRis"].Value = database.CheckNull(item.coderis, "-1232356");
cmd.Parameters["MaxUomo"].Value = database.CheckNull(item.maxuomo, "-1232356");
cmd.Parameters["MinUomo"].Value = database.CheckNull(item.minuomo, "-1232356");
cmd.Parameters["MaxDonna"].Value = database.CheckNull(item.maxdonna, "-1232356");
cmd.Parameters["MinDonna"].Value = database.CheckNull(item.mindonna, "-1232356");
cmd.Parameters["UnitàMisura"].Value = database.CheckNull(item.unitàmisura, "-1232356");
cmd.Parameters["Sub"].Value = database.CheckNull(item.sub, "-1232356");
cmd.Parameters["DescAlias"].Value = database.CheckNull(item.descalias, "-1232356");
cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
cmd.Parameters["Priorita"].Value = database.CheckNull(item.priorita, "-1232356");

		// A zero from database.Execute becomes false, and base_Salva returns it unchanged.
		int n;
		n = database.Execute(ref cmd);
		return n != 0;
	}
	/// <summary>
	/// Strings come through ToString, so NULL text columns read as empty strings. Int, Float and
	/// Bit columns are converted only when not DBNull; otherwise they keep 0, 0.0 and false, the
	/// defaults of the base auto-properties.
	/// </summary>
	private dati_EsamiLabValRiferimento drToDataField(DataRow dr)
	{
		dati_EsamiLabValRiferimento item = new dati_EsamiLabValRiferimento();
		item.codice = dr["Codice"].ToString();
item.descrizione = dr["Descrizione"].ToString();
item.prezzo = dr["Prezzo"].ToString();
if (dr["Ticket"] != System.DBNull.Value) {item.ticket = Convert.ToInt32(dr["Ticket"]);}
if (dr["CodeRis"] != System.DBNull.Value) {item.coderis = Convert.ToInt32(dr["CodeRis"]);}
// Example: a NULL MaxUomo leaves maxuomo at 0, the same value a stored 0 would produce.
if (dr["MaxUomo"] != System.DBNull.Value) {item.maxuomo = Convert.ToDouble(dr["MaxUomo"]);}
if (dr["MinUomo"] != System.DBNull.Value) {item.minuomo = Convert.ToDouble(dr["MinUomo"]);}
if (dr["MaxDonna"] != System.DBNull.Value) {item.maxdonna = Convert.ToDouble(dr["MaxDonna"]);}
if (dr["MinDonna"] != System.DBNull.Value) {item.mindonna = Convert.ToDouble(dr["MinDonna"]);}
item.unitàmisura = dr["UnitàMisura"].ToString();
if (dr["Sub"] != System.DBNull.Value) {item.sub = Convert.ToBoolean(dr["Sub"]);}
item.descalias = dr["DescAlias"].ToString();
item.note = dr["Note"].ToString();
if (dr["Priorita"] != System.DBNull.Value) {item.priorita = Convert.ToInt32(dr["Priorita"]);}
		return item;
	}
	
	/// <summary>
	/// Invalid items return false before any query. Otherwise the lookup by codice decides: no row
	/// means inserisci, an existing row means modifica, and the chosen method's result is returned
	/// as is.
	/// </summary>
	protected bool base_Salva(dati_EsamiLabValRiferimento item)
	{
		if (!item.IsValid())
		{ //non salvo dati non validi
			return false;
		}
		// Example: when Codice "K" is absent, base_getItem returns null and inserisci runs; when
		// it is present, modifica updates every other column.
		if (base_getItem(item.codice) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
}
