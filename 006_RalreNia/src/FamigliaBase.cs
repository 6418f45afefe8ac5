/*
 * Reads and writes rows of the Famiglia table, keyed only by the UID column, through parameterized
 * commands sent to the database helper. Reads map each DataRow into a dati_Famiglia via
 * drToDataField. base_Salva validates the item, looks up its UID with base_getItem, then inserts
 * when nothing is found or updates otherwise. Both writes set TIME_UPDATE and TIME_SINC from
 * GETDATE() and USER_UPDATE from Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

	public abstract class FamigliaBase
	{
		/// <summary>
		/// Removes the row with this UID. It returns true whenever database.Execute gives back a
		/// non-zero value.
		/// </summary>
		protected bool base_elimina(Guid uid)
		{
			SqlCommand cmd = new SqlCommand();
			cmd.CommandText = @"delete from [Famiglia] 
				WHERE [UID] = @UID";
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters["UID"].Value=uid;
			return (database.Execute(ref cmd) != 0);
		}

		protected dati_Famiglia base_getItem(Guid uid)
		{
			SqlCommand cmd = new SqlCommand();
			cmd.CommandText = @"select * from [Famiglia] 
				WHERE [UID] = @UID";
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters["UID"].Value=uid;
			DataTable dt=database.getDataTableFromCmd(ref cmd);
			dati_Famiglia item=null;
			// Returns null when no row has this UID; otherwise only the first row is mapped.
			if (dt.Rows.Count>0)
			{
				item=drToDataField(dt.Rows[0]);
			}
			return item;
		}
		protected List<dati_Famiglia> base_getList()
		{
			SqlCommand cmd = new SqlCommand();
			// The always-true WHERE clause loads every row, in whatever order the server returns
			// them.
			cmd.CommandText = @"select * from [Famiglia] 
				WHERE 1=1 ";

			DataTable dt=database.getDataTableFromCmd(ref cmd);

			List<dati_Famiglia> ret=new List<dati_Famiglia>();
			foreach (DataRow dr in dt.Rows)
			{
				ret.Add(drToDataField(dr));
			}
			return ret;
		}

		private bool inserisci(dati_Famiglia item)
		{

			SqlCommand cmd = new SqlCommand();
			// The UID is taken from the item, so the caller must assign it before saving; no
			// identifier is generated here. Timestamps come from the server clock.
			cmd.CommandText = @"insert into [Famiglia] ([UID], [CodiceFamiglia], [Cognome], [Nome], [Sesso], [CF], [GradoParentela], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @CodiceFamiglia, @Cognome, @Nome, @Sesso, @CF, @GradoParentela, GETDATE(), @USER_UPDATE, GETDATE())";
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters.Add("CodiceFamiglia", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("Cognome", SqlDbType.VarChar, 30);
			cmd.Parameters.Add("Nome", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("Sesso", SqlDbType.VarChar, 1);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("GradoParentela", SqlDbType.VarChar, 30);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
			cmd.Parameters["CodiceFamiglia"].Value = database.CheckNull(item.codicefamiglia, "-1232356");
			cmd.Parameters["Cognome"].Value = database.CheckNull(item.cognome, "-1232356");
			cmd.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
			cmd.Parameters["Sesso"].Value = database.CheckNull(item.sesso, "-1232356");
			cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
			cmd.Parameters["GradoParentela"].Value = database.CheckNull(item.gradoparentela, "-1232356");
			// The editing user is read from Global.CodiceMedicoLogin when the row is written.
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			return (database.Execute(ref cmd) != 0);
		}

		private bool modifica(dati_Famiglia item)
		{

			SqlCommand cmd = new SqlCommand();
			// UID is used only to find the row. Every other column, CodiceFamiglia included, is
			// overwritten with the item's values.
			cmd.CommandText = @"update [Famiglia] SET 
				[CodiceFamiglia] = @CodiceFamiglia, [Cognome] = @Cognome, [Nome] = @Nome, [Sesso] = @Sesso, [CF] = @CF, [GradoParentela] = @GradoParentela, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID";
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters.Add("CodiceFamiglia", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("Cognome", SqlDbType.VarChar, 30);
			cmd.Parameters.Add("Nome", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("Sesso", SqlDbType.VarChar, 1);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("GradoParentela", SqlDbType.VarChar, 30);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters["UID"].Value=database.CheckNull(item.uid, "-1232356");
			cmd.Parameters["CodiceFamiglia"].Value=database.CheckNull(item.codicefamiglia, "-1232356");
			cmd.Parameters["Cognome"].Value=database.CheckNull(item.cognome, "-1232356");
			cmd.Parameters["Nome"].Value=database.CheckNull(item.nome, "-1232356");
			cmd.Parameters["Sesso"].Value=database.CheckNull(item.sesso, "-1232356");
			cmd.Parameters["CF"].Value=database.CheckNull(item.cf, "-1232356");
			cmd.Parameters["GradoParentela"].Value=database.CheckNull(item.gradoparentela, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// String columns go through ToString, so NULL values come back as empty strings.
		/// </summary>
		private dati_Famiglia drToDataField(DataRow dr)
		{
			dati_Famiglia item=new dati_Famiglia();
			if (dr["UID"]!=DBNull.Value)
			{
				// The UID value is turned into text and parsed back into a Guid. A NULL UID leaves
				// uid at Guid.Empty.
				item.uid=Guid.Parse(dr["UID"].ToString());
			}
			item.codicefamiglia=dr["CodiceFamiglia"].ToString();
			item.cognome=dr["Cognome"].ToString();
			item.nome=dr["Nome"].ToString();
			item.sesso=dr["Sesso"].ToString();
			item.cf=dr["CF"].ToString();
			item.gradoparentela=dr["GradoParentela"].ToString();
			return item;
		}

		/// <summary>
		/// Returns false without touching the table when IsValid fails. Otherwise an unknown UID
		/// leads to inserisci and a known one to modifica.
		/// </summary>
		protected bool base_Salva(dati_Famiglia item)
		{
			if (!item.IsValid())
				return false;

			if (base_getItem(item.uid)==null)
			{
				return inserisci(item);
			} else {
				return modifica(item);
			}
		}
	}
