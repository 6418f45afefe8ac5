/*
 * Reads and writes rows of the FarmaciTicket table, keyed by UID, through parameterized commands
 * run by the database helper. base_getItem and base_getList map rows with drToDataField.
 * base_Salva validates the item, then chooses insert or update depending on whether base_getItem
 * finds the UID. Writes stamp TIME_UPDATE and TIME_SINC with GETDATE() and USER_UPDATE with
 * Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

	public abstract class FarmaciTicketBase
	{
		/// <summary>
		/// Returns true whenever database.Execute reports a non-zero value.
		/// </summary>
		protected bool base_elimina(Guid uid)
		{
			SqlCommand cmd = new SqlCommand();
			cmd.CommandText = @"delete from [FarmaciTicket] 
				WHERE [UID] = @UID";
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters["UID"].Value=uid;
			return (database.Execute(ref cmd) != 0);
		}

		protected dati_FarmaciTicket base_getItem(Guid uid)
		{
			SqlCommand cmd = new SqlCommand();
			cmd.CommandText = @"select * from [FarmaciTicket] 
				WHERE [UID] = @UID";
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters["UID"].Value=uid;
			DataTable dt=database.getDataTableFromCmd(ref cmd);
			dati_FarmaciTicket item=null;
			// Gives null when the UID is not found.
			if (dt.Rows.Count>0)
			{
				item=drToDataField(dt.Rows[0]);
			}
			return item;
		}
		protected List<dati_FarmaciTicket> base_getList()
		{
			SqlCommand cmd = new SqlCommand();
			// WHERE 1=1 applies no filter, so the whole table is returned.
			cmd.CommandText = @"select * from [FarmaciTicket] 
				WHERE 1=1 ";

			DataTable dt=database.getDataTableFromCmd(ref cmd);

			List<dati_FarmaciTicket> ret=new List<dati_FarmaciTicket>();
			foreach (DataRow dr in dt.Rows)
			{
				ret.Add(drToDataField(dr));
			}
			return ret;
		}

		private bool inserisci(dati_FarmaciTicket item)
		{

			SqlCommand cmd = new SqlCommand();
			// The caller supplies the UID; only the timestamps come from the server.
			cmd.CommandText = @"insert into [FarmaciTicket] ([UID], [CodFarmOATC], [CodEse], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @CodFarmOATC, @CodEse, GETDATE(), @USER_UPDATE, GETDATE())";
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters.Add("CodFarmOATC", SqlDbType.VarChar, 9);
			cmd.Parameters.Add("CodEse", SqlDbType.VarChar, 10);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
			cmd.Parameters["CodFarmOATC"].Value = database.CheckNull(item.codfarmoatc, "-1232356");
			cmd.Parameters["CodEse"].Value = database.CheckNull(item.codese, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			return (database.Execute(ref cmd) != 0);
		}

		private bool modifica(dati_FarmaciTicket item)
		{

			SqlCommand cmd = new SqlCommand();
			// Only CodFarmOATC, CodEse and the audit columns change; UID just selects the row.
			cmd.CommandText = @"update [FarmaciTicket] SET 
				[CodFarmOATC] = @CodFarmOATC, [CodEse] = @CodEse, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID";
			cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters.Add("CodFarmOATC", SqlDbType.VarChar, 9);
			cmd.Parameters.Add("CodEse", SqlDbType.VarChar, 10);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters["UID"].Value=database.CheckNull(item.uid, "-1232356");
			cmd.Parameters["CodFarmOATC"].Value=database.CheckNull(item.codfarmoatc, "-1232356");
			cmd.Parameters["CodEse"].Value=database.CheckNull(item.codese, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			return (database.Execute(ref cmd) != 0);
		}

		private dati_FarmaciTicket drToDataField(DataRow dr)
		{
			dati_FarmaciTicket item=new dati_FarmaciTicket();
			// A NULL UID leaves uid at Guid.Empty, and string columns that are NULL become empty
			// strings.
			if (dr["UID"]!=DBNull.Value)
			{
				item.uid=Guid.Parse(dr["UID"].ToString());
			}
			item.codfarmoatc=dr["CodFarmOATC"].ToString();
			item.codese=dr["CodEse"].ToString();
			return item;
		}

		/// <summary>
		/// Invalid items return false before any query runs.
		/// </summary>
		protected bool base_Salva(dati_FarmaciTicket item)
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
