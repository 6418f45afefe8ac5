using System.Collections.Generic;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Linq;

///-------------------------------------------------------------------------------------------------
/// file:	DataBase\CertifMod.base.cs
///
/// summary:	Implements the certif mod.base class
/// Questo file e' autogenerato, il codice scritto in eventuali classi
/// derivate non verra' sovrascritto quindi non dovra' essere modificato manualmente.
///-------------------------------------------------------------------------------------------------


public abstract class CertifModBase
{
	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di delete su CertifMod.
	/// param name="nome"></param>
	/// param name="codmed"></param>
	/// returns:	True se l'argomento viene eliminato altrimenti False.
	///-------------------------------------------------------------------------------------------------
	protected bool base_elimina(string nome, string codmed)
	{
		// A template is identified by Nome together with CodMed, so the same name can exist once
		// per doctor. The result is true only when database.Execute returns a nonzero value.
		SqlCommand cmd = new SqlCommand(@"delete from [CertifMod] 
				WHERE [Nome] = @Nome AND [CodMed] = @CodMed");
		cmd.Parameters.Add("Nome", System.Data.SqlDbType.VarChar,255);
		cmd.Parameters.Add("CodMed", System.Data.SqlDbType.VarChar,6);
		cmd.Parameters["Nome"].Value = nome;
		cmd.Parameters["CodMed"].Value = codmed;
		return (database.Execute(ref cmd) != 0);
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di select su CertifMod.
	/// param name="nome"></param>
	/// param name="codmed"></param>
	/// returns:	Una variabile di tipo dati_CertifMod.
	///-------------------------------------------------------------------------------------------------
	protected dati_CertifMod base_getItem(string nome, string codmed)
	{
		// The lookup uses the same Nome plus CodMed key as delete. It returns null when this
		// doctor has no template with this name.
		SqlCommand cmd = new SqlCommand(@"select * from [CertifMod] 
				WHERE [Nome] = @Nome AND [CodMed] = @CodMed");
		cmd.Parameters.Add("Nome", System.Data.SqlDbType.VarChar,255);
		cmd.Parameters.Add("CodMed", System.Data.SqlDbType.VarChar,6);
		cmd.Parameters["Nome"].Value = nome;
		cmd.Parameters["CodMed"].Value = codmed;
		System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_CertifMod dato = null;
		if(dt.Rows.Count > 0) {
			dato = drToDataField(dt.Rows[0]);
		}
		return dato;
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di select su CertifMod.
	/// returns:	List<dati_CertifMod>.
	///-------------------------------------------------------------------------------------------------
	protected List<dati_CertifMod> base_getList()
	{
		// No filter is ever added, so every template of every doctor is returned.
		SqlCommand cmd = new SqlCommand(@"select * from [CertifMod] 
				WHERE 1=1 ");
		System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_CertifMod> lista = new List<dati_CertifMod>();
		foreach(System.Data.DataRow dr in dt.Rows) {
			lista.Add(drToDataField(dr));
		}
		return lista;
	}

	private bool inserisci(dati_CertifMod item)
	{
		SqlCommand cmd = new SqlCommand(@"insert into [CertifMod] ([Nome], [Testo], [CodMed], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Nome, @Testo, @CodMed, GETDATE(), @USER_UPDATE, GETDATE())");

		// Nome is sent as varchar(255) and CodMed as varchar(6); longer values are cut to those
		// lengths.
		cmd.Parameters.Add("Nome", System.Data.SqlDbType.VarChar,255);
		cmd.Parameters.Add("Testo", System.Data.SqlDbType.VarChar,int.MaxValue);
		cmd.Parameters.Add("CodMed", System.Data.SqlDbType.VarChar,6);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		// Each field goes through database.CheckNull before binding. The author comes from the
		// logged-in doctor, not from the item.
		cmd.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
		cmd.Parameters["Testo"].Value = database.CheckNull(item.testo, "-1232356");
		cmd.Parameters["CodMed"].Value = database.CheckNull(item.codmed, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 

		return (database.Execute(ref cmd) != 0);
	}

	private bool modifica(dati_CertifMod item)
	{
		// Only Testo and the audit columns change. Nome and CodMed form the key, so renaming a
		// template or moving it to another doctor takes a delete followed by an insert.
		SqlCommand cmd = new SqlCommand(@"update [CertifMod] SET 
				[Testo] = @Testo, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Nome] = @Nome AND [CodMed] = @CodMed");

		cmd.Parameters.Add("Nome", System.Data.SqlDbType.VarChar,255);
		cmd.Parameters.Add("Testo", System.Data.SqlDbType.VarChar,int.MaxValue);
		cmd.Parameters.Add("CodMed", System.Data.SqlDbType.VarChar,6);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		// As on insert, values go through CheckNull.
		cmd.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
		cmd.Parameters["Testo"].Value = database.CheckNull(item.testo, "-1232356");
		cmd.Parameters["CodMed"].Value = database.CheckNull(item.codmed, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 

		return (database.Execute(ref cmd) != 0);
	}

	private dati_CertifMod drToDataField(System.Data.DataRow dr)
	{
		// NULL text columns read back as empty strings.
		return new dati_CertifMod {
			nome = dr["Nome"].ToString(),
			testo = dr["Testo"].ToString(),
			codmed = dr["CodMed"].ToString()
		};
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue un insert Into or update a CertifMod se base_getItem() restituisce un valore nullo
	/// param name="item"></param>
	/// returns:	True if it succeeds, false if it fails.
	///-------------------------------------------------------------------------------------------------
	protected bool base_Salva(dati_CertifMod item)
	{
		// Invalid items return false without touching the database.
		if (!item.IsValid())
			return false;

		// This inserts when the doctor has no template with this name, and otherwise overwrites
		// its text.
		if (base_getItem(item.nome, item.codmed) == null)
			return inserisci(item);
		else
			return modifica(item);
	}
}
