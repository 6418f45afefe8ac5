/*
 * Reads and writes rows of the DomicilioPazienti table keyed by DomicilioCodice, and turns each
 * DataRow into a dati_DomicilioPazienti through drToDataField. Subclasses reach the database only
 * through the protected base_ methods. base_Salva validates the item, looks it up by code with
 * base_getItem, then calls the private inserisci when no row exists or modifica when one does.
 * Every command runs through the shared database helper with typed parameters. Writes stamp the
 * audit columns with the server clock and with the user code from Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;

public abstract class DomicilioPazientiBase
{
	/// <summary>
	/// Deletes the rows whose DomicilioCodice equals the argument. It returns true only when
	/// database.Execute returns a nonzero value, so an unknown code yields false rather than an
	/// error.
	/// </summary>
	protected bool base_elimina(String domiciliocodice)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [DomicilioPazienti] 
				WHERE [DomicilioCodice] = @DomicilioCodice");
		// Keep this 16-character width in step with the DomicilioCodice parameter of inserisci and
		// modifica.
		cmd.Parameters.Add("DomicilioCodice", SqlDbType.VarChar, 16);

		cmd.Parameters["DomicilioCodice"].Value = domiciliocodice;

		int n;
		n = database.Execute(ref cmd);
		return n != 0;
	}
	/// <summary>
	/// Returns the first matching row mapped by drToDataField, or null when no row matches.
	/// base_Salva relies on that null to choose between insert and update.
	/// </summary>
	protected dati_DomicilioPazienti base_getItem(String domiciliocodice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [DomicilioPazienti] 
				WHERE [DomicilioCodice] = @DomicilioCodice");
		cmd.Parameters.Add("DomicilioCodice", SqlDbType.VarChar, 16);

		cmd.Parameters["DomicilioCodice"].Value = domiciliocodice;

		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_DomicilioPazienti retValue = null;
		if (dt.Rows.Count > 0)
		{
			retValue = drToDataField(dt.Rows[0]);
		}
		return retValue;
	}
	/// <summary>
	/// The 1=1 condition has no filters appended here, so every row of the table is returned. An
	/// empty table gives an empty list, never null.
	/// </summary>
	protected List<dati_DomicilioPazienti> base_getList()
	{
		SqlCommand cmd = new SqlCommand(@"select * from [DomicilioPazienti] 
				WHERE 1=1 ");
		
		DataTable dt = database.getDataTableFromCmd(ref cmd);

		List<dati_DomicilioPazienti> list = new List<dati_DomicilioPazienti>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
		return list;
	}
	
	/// <summary>
	/// Adds a new row. TIME_UPDATE and TIME_SINC take the server time from GETDATE() rather than a
	/// parameter, so the client clock never enters these fields.
	/// </summary>
	private bool inserisci(dati_DomicilioPazienti item)
	{
		SqlCommand cmd = new SqlCommand(@"insert into [DomicilioPazienti] ([DomicilioCodice], [DomicilioCognome], [DomicilioNome], [DomicilioIndirizzo], [DomicilioComune], [DomicilioCAP], [DomicilioProvincia], [DomicilioEmailUno], [DomicilioEmailDue], [DomicilioEmailTre], [TIME_UPDATE], [USER_UPDATE], [DomicilioInvitoBilancio], [DomicilioInvitoBilancioData], [TIME_SINC])
				  VALUES (@DomicilioCodice, @DomicilioCognome, @DomicilioNome, @DomicilioIndirizzo, @DomicilioComune, @DomicilioCAP, @DomicilioProvincia, @DomicilioEmailUno, @DomicilioEmailDue, @DomicilioEmailTre, GETDATE(), @USER_UPDATE, @DomicilioInvitoBilancio, @DomicilioInvitoBilancioData, GETDATE())");
		// Each name here must match a placeholder in the SQL above and be given a value below.
		// Adding a column means touching all three places, and the same in modifica.
		cmd.Parameters.Add("DomicilioCodice", SqlDbType.VarChar, 16);
cmd.Parameters.Add("DomicilioCognome", SqlDbType.VarChar, 70);
cmd.Parameters.Add("DomicilioNome", SqlDbType.VarChar, 70);
cmd.Parameters.Add("DomicilioIndirizzo", SqlDbType.VarChar, 255);
cmd.Parameters.Add("DomicilioComune", SqlDbType.VarChar, 6);
cmd.Parameters.Add("DomicilioCAP", SqlDbType.VarChar, 6);
cmd.Parameters.Add("DomicilioProvincia", SqlDbType.VarChar, 6);
cmd.Parameters.Add("DomicilioEmailUno", SqlDbType.VarChar, 70);
cmd.Parameters.Add("DomicilioEmailDue", SqlDbType.VarChar, 70);
cmd.Parameters.Add("DomicilioEmailTre", SqlDbType.VarChar, 70);
cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
cmd.Parameters.Add("DomicilioInvitoBilancio", SqlDbType.Int, 4);
cmd.Parameters.Add("DomicilioInvitoBilancioData", SqlDbType.DateTime, 16);


		// Every item value passes through database.CheckNull with the same second argument; only
		// USER_UPDATE is assigned directly.
		cmd.Parameters["DomicilioCodice"].Value = database.CheckNull(item.domiciliocodice, "-1232356");
cmd.Parameters["DomicilioCognome"].Value = database.CheckNull(item.domiciliocognome, "-1232356");
cmd.Parameters["DomicilioNome"].Value = database.CheckNull(item.domicilionome, "-1232356");
cmd.Parameters["DomicilioIndirizzo"].Value = database.CheckNull(item.domicilioindirizzo, "-1232356");
cmd.Parameters["DomicilioComune"].Value = database.CheckNull(item.domiciliocomune, "-1232356");
cmd.Parameters["DomicilioCAP"].Value = database.CheckNull(item.domiciliocap, "-1232356");
cmd.Parameters["DomicilioProvincia"].Value = database.CheckNull(item.domicilioprovincia, "-1232356");
cmd.Parameters["DomicilioEmailUno"].Value = database.CheckNull(item.domicilioemailuno, "-1232356");
cmd.Parameters["DomicilioEmailDue"].Value = database.CheckNull(item.domicilioemaildue, "-1232356");
cmd.Parameters["DomicilioEmailTre"].Value = database.CheckNull(item.domicilioemailtre, "-1232356");
// The audit user comes from the login code, not from the item, so a caller cannot set it through
// dati_DomicilioPazienti.
cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
cmd.Parameters["DomicilioInvitoBilancio"].Value = database.CheckNull(item.domicilioinvitobilancio, "-1232356");
cmd.Parameters["DomicilioInvitoBilancioData"].Value = database.CheckNull(item.domicilioinvitobilanciodata, "-1232356");

		int n;
		n = database.Execute(ref cmd);
		return n != 0;
	}
	/// <summary>
	/// Rewrites every non-key column of the row whose DomicilioCodice matches the item. The code
	/// appears only in WHERE, so it cannot be changed here, and when no row matches nothing is
	/// written.
	/// </summary>
	private bool modifica(dati_DomicilioPazienti item)
	{
		SqlCommand cmd = new SqlCommand(@"update [DomicilioPazienti] SET 
				[DomicilioCognome] = @DomicilioCognome, [DomicilioNome] = @DomicilioNome, [DomicilioIndirizzo] = @DomicilioIndirizzo, [DomicilioComune] = @DomicilioComune, [DomicilioCAP] = @DomicilioCAP, [DomicilioProvincia] = @DomicilioProvincia, [DomicilioEmailUno] = @DomicilioEmailUno, [DomicilioEmailDue] = @DomicilioEmailDue, [DomicilioEmailTre] = @DomicilioEmailTre, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [DomicilioInvitoBilancio] = @DomicilioInvitoBilancio, [DomicilioInvitoBilancioData] = @DomicilioInvitoBilancioData, TIME_SINC = GETDATE()
				WHERE [DomicilioCodice] = @DomicilioCodice");
		cmd.Parameters.Add("DomicilioCodice", SqlDbType.VarChar, 16);
cmd.Parameters.Add("DomicilioCognome", SqlDbType.VarChar, 70);
cmd.Parameters.Add("DomicilioNome", SqlDbType.VarChar, 70);
cmd.Parameters.Add("DomicilioIndirizzo", SqlDbType.VarChar, 255);
cmd.Parameters.Add("DomicilioComune", SqlDbType.VarChar, 6);
cmd.Parameters.Add("DomicilioCAP", SqlDbType.VarChar, 6);
cmd.Parameters.Add("DomicilioProvincia", SqlDbType.VarChar, 6);
cmd.Parameters.Add("DomicilioEmailUno", SqlDbType.VarChar, 70);
cmd.Parameters.Add("DomicilioEmailDue", SqlDbType.VarChar, 70);
cmd.Parameters.Add("DomicilioEmailTre", SqlDbType.VarChar, 70);
cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
cmd.Parameters.Add("DomicilioInvitoBilancio", SqlDbType.Int, 4);
cmd.Parameters.Add("DomicilioInvitoBilancioData", SqlDbType.DateTime, 16);


		// As in inserisci, the values go through CheckNull.
		cmd.Parameters["DomicilioCodice"].Value = database.CheckNull(item.domiciliocodice, "-1232356");
cmd.Parameters["DomicilioCognome"].Value = database.CheckNull(item.domiciliocognome, "-1232356");
cmd.Parameters["DomicilioNome"].Value = database.CheckNull(item.domicilionome, "-1232356");
cmd.Parameters["DomicilioIndirizzo"].Value = database.CheckNull(item.domicilioindirizzo, "-1232356");
cmd.Parameters["DomicilioComune"].Value = database.CheckNull(item.domiciliocomune, "-1232356");
cmd.Parameters["DomicilioCAP"].Value = database.CheckNull(item.domiciliocap, "-1232356");
cmd.Parameters["DomicilioProvincia"].Value = database.CheckNull(item.domicilioprovincia, "-1232356");
cmd.Parameters["DomicilioEmailUno"].Value = database.CheckNull(item.domicilioemailuno, "-1232356");
cmd.Parameters["DomicilioEmailDue"].Value = database.CheckNull(item.domicilioemaildue, "-1232356");
cmd.Parameters["DomicilioEmailTre"].Value = database.CheckNull(item.domicilioemailtre, "-1232356");
cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
cmd.Parameters["DomicilioInvitoBilancio"].Value = database.CheckNull(item.domicilioinvitobilancio, "-1232356");
cmd.Parameters["DomicilioInvitoBilancioData"].Value = database.CheckNull(item.domicilioinvitobilanciodata, "-1232356");

		// A zero from database.Execute becomes false, which base_Salva passes straight to its
		// caller.
		int n;
		n = database.Execute(ref cmd);
		return n != 0;
	}
	/// <summary>
	/// Text columns use ToString, so a database NULL (DBNull) becomes an empty string. The int and
	/// date columns are assigned only when not DBNull; otherwise they keep the values the new
	/// object holds, which are 0 and DateTime.MinValue for the base auto-properties.
	/// </summary>
	private dati_DomicilioPazienti drToDataField(DataRow dr)
	{
		dati_DomicilioPazienti item = new dati_DomicilioPazienti();
		item.domiciliocodice = dr["DomicilioCodice"].ToString();
item.domiciliocognome = dr["DomicilioCognome"].ToString();
item.domicilionome = dr["DomicilioNome"].ToString();
item.domicilioindirizzo = dr["DomicilioIndirizzo"].ToString();
item.domiciliocomune = dr["DomicilioComune"].ToString();
item.domiciliocap = dr["DomicilioCAP"].ToString();
item.domicilioprovincia = dr["DomicilioProvincia"].ToString();
item.domicilioemailuno = dr["DomicilioEmailUno"].ToString();
item.domicilioemaildue = dr["DomicilioEmailDue"].ToString();
item.domicilioemailtre = dr["DomicilioEmailTre"].ToString();
// Example: a row with DomicilioInvitoBilancio = 3 and a NULL DomicilioInvitoBilancioData yields
// domicilioinvitobilancio 3 and leaves the date at its default.
if (dr["DomicilioInvitoBilancio"] != System.DBNull.Value) {item.domicilioinvitobilancio = Convert.ToInt32(dr["DomicilioInvitoBilancio"]);}
if (dr["DomicilioInvitoBilancioData"] != System.DBNull.Value) {item.domicilioinvitobilanciodata = Convert.ToDateTime(dr["DomicilioInvitoBilancioData"]);}
		return item;
	}
	
	/// <summary>
	/// When item.IsValid() fails, this returns false without touching the database; a null item
	/// throws NullReferenceException. Otherwise a save takes two round trips: a select by code,
	/// then an insert or an update.
	/// </summary>
	protected bool base_Salva(dati_DomicilioPazienti item)
	{
		if (!item.IsValid())
		{ //non salvo dati non validi
			return false;
		}
		// Example: saving code "A1" when no such row exists makes base_getItem return null, so
		// inserisci runs. Saving "A1" again finds the row, so modifica runs instead.
		if (base_getItem(item.domiciliocodice) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
}
