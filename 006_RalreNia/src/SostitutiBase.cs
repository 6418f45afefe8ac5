/*
 * Reads, inserts, updates and deletes rows of the Sostituti table, where one row is identified by
 * the pair CF and MedPresc. Queries run through the shared database helper, and drToDataField maps
 * each returned row to a dati_Sostituti. base_Salva validates the item, then uses base_getItem to
 * decide whether inserisci or modifica performs the write. Writes stamp TIME_UPDATE and TIME_SINC
 * with the server time and USER_UPDATE with Global.CodiceMedicoLogin.
 */
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
public abstract class SostitutiBase
{
		/// <summary>
		/// Deletes by the two-part key and returns false when database.Execute gives zero, for
		/// example when no row matched.
		/// </summary>
		protected bool base_elimina(string cf , string medpresc )
		{
			SqlCommand cmd = new SqlCommand(@"delete from [Sostituti] 
				WHERE [CF] = @CF AND [MedPresc] = @MedPresc");
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
			cmd.Parameters["CF"].Value = cf;
			cmd.Parameters["MedPresc"].Value = medpresc;
			return (database.Execute(ref cmd) != 0);
		}
		/// <summary>
		/// Returns the first row matching both CF and MedPresc, or null when there is none.
		/// base_Salva relies on that null.
		/// </summary>
		protected dati_Sostituti base_getItem(string cf , string medpresc )
		{
			SqlCommand cmd = new SqlCommand(@"select * from [Sostituti] 
				WHERE [CF] = @CF AND [MedPresc] = @MedPresc");
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
			cmd.Parameters["CF"].Value = cf;
			cmd.Parameters["MedPresc"].Value = medpresc;
			DataTable dt = database.getDataTableFromCmd(ref cmd);
			dati_Sostituti item = null;
			if (dt.Rows.Count > 0)
			{ item = drToDataField(dt.Rows[0]); }
			return item;
		}
		/// <summary>
		/// Returns every row with no filter. The 1=1 clause has nothing appended here. An empty
		/// table yields an empty list.
		/// </summary>
		protected List<dati_Sostituti> base_getList()
		{
			SqlCommand cmd = new SqlCommand(@"select * from [Sostituti] 
				WHERE 1=1 ");
			DataTable dt = database.getDataTableFromCmd(ref cmd);
			List<dati_Sostituti> items = new List<dati_Sostituti>();
			foreach (DataRow dr in dt.Rows)
			{
				items.Add(drToDataField(dr));
			}
			return items;
		}
		/// <summary>
		/// Inserts a full row. Both timestamps come from GETDATE() on the server.
		/// </summary>
		private bool inserisci(dati_Sostituti item)
		{
			SqlCommand cmd = new SqlCommand(@"insert into [Sostituti] ([CF], [MedPresc], [Cognome], [Nome], [NumOrdine], [Password], [TIME_UPDATE], [USER_UPDATE], [TipoSostituto], [TIME_SINC])
				  VALUES (@CF, @MedPresc, @Cognome, @Nome, @NumOrdine, @Password, GETDATE(), @USER_UPDATE, @TipoSostituto, GETDATE())");
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Cognome", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("Nome", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("NumOrdine", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("Password", SqlDbType.VarChar, 50);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("TipoSostituto", SqlDbType.VarChar, 6);
			cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
			cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
			cmd.Parameters["Cognome"].Value = database.CheckNull(item.cognome, "-1232356");
			cmd.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
			cmd.Parameters["NumOrdine"].Value = database.CheckNull(item.numordine, "-1232356");
			cmd.Parameters["Password"].Value = database.CheckNull(item.password, "-1232356");
			// The editing user comes from the login, not from the item.
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["TipoSostituto"].Value = database.CheckNull(item.tiposostituto, "-1232356");
			return (database.Execute(ref cmd) != 0);
		}
		/// <summary>
		/// Updates the non-key columns of the row matching CF and MedPresc. The key pair is bound
		/// only for the WHERE clause, so the update cannot re-key a record.
		/// </summary>
		private bool modifica(dati_Sostituti item)
		{
			SqlCommand cmd = new SqlCommand(@"update [Sostituti] SET 
				[Cognome] = @Cognome, [Nome] = @Nome, [NumOrdine] = @NumOrdine, [Password] = @Password, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [TipoSostituto] = @TipoSostituto, TIME_SINC = GETDATE()
				WHERE [CF] = @CF AND [MedPresc] = @MedPresc");
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Cognome", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("Nome", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("NumOrdine", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("Password", SqlDbType.VarChar, 50);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("TipoSostituto", SqlDbType.VarChar, 6);
			cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
			cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
			cmd.Parameters["Cognome"].Value = database.CheckNull(item.cognome, "-1232356");
			cmd.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
			cmd.Parameters["NumOrdine"].Value = database.CheckNull(item.numordine, "-1232356");
			cmd.Parameters["Password"].Value = database.CheckNull(item.password, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["TipoSostituto"].Value = database.CheckNull(item.tiposostituto, "-1232356");
			return (database.Execute(ref cmd) != 0);
		}
		/// <summary>
		/// Every column is a string read with ToString, so a NULL column becomes an empty string
		/// instead of null.
		/// </summary>
		private dati_Sostituti drToDataField(DataRow dr)
		{
			dati_Sostituti item = new dati_Sostituti();
			item.cf = dr["CF"].ToString();
			item.medpresc = dr["MedPresc"].ToString();
			item.cognome = dr["Cognome"].ToString();
			item.nome = dr["Nome"].ToString();
			item.numordine = dr["NumOrdine"].ToString();
			item.password = dr["Password"].ToString();
			item.tiposostituto = dr["TipoSostituto"].ToString();
			return item;
		}
		/// <summary>
		/// Returns false for an item that fails IsValid. Otherwise it inserts when no row has the
		/// same CF and MedPresc, and updates when one does.
		/// </summary>
		protected bool base_Salva(dati_Sostituti item)
		{
			if ((!item.IsValid()))
			{ return false; }
			if (base_getItem(item.cf, item.medpresc) == null)
			{ return inserisci(item); }
			else
			{ return modifica(item); }
		}
}
