/*
 * Reads and writes rows of the Problemi table. A single row is addressed by Pr together with
 * MedPresc, while base_getList filters on the ID column instead. Rows become dati_Problemi through
 * drToDataField. base_Salva checks item.IsValid, then calls base_getItem with pr and medpresc to
 * decide between inserisci and modifica. Writes use the shared database helper, stamp both
 * timestamps with GETDATE() and set USER_UPDATE from Global.CodiceMedicoLogin. dati_ProblemiBase
 * requires pr, id and medpresc to be set.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;

namespace RalreNia
{
	public abstract class ProblemiBase
	{
		/// <summary>
		/// Both key values must match for a row to be deleted. The result is true when
		/// database.Execute returns a nonzero value.
		/// </summary>
		protected bool base_elimina(int pr, string medpresc)
		{
			SqlCommand cmd = new SqlCommand(@"delete from [Problemi] 
				WHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
			cmd.Parameters.Add("Pr", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar, 6);

					
            cmd.Parameters["Pr"].Value = pr;
			cmd.Parameters["MedPresc"].Value = medpresc;
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// Returns null if no row has this Pr and MedPresc, otherwise the first matching row. A
		/// null here is what sends base_Salva to inserisci.
		/// </summary>
		protected dati_Problemi base_getItem(int pr, string medpresc)
		{
			SqlCommand cmd = new SqlCommand(@"select * from [Problemi] 
				WHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
			cmd.Parameters.Add("Pr", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar, 6);
			
			cmd.Parameters["Pr"].Value = pr;
			cmd.Parameters["MedPresc"].Value = medpresc;
			DataTable dt = database.getDataTableFromCmd(ref cmd);

			dati_Problemi item = null;
			if (dt.Rows.Count > 0)
			{
				item = drToDataField(dt.Rows[0]);
			}



			return item;
		}

		/// <summary>
		/// Null, empty or "-1" returns every row. Any other text must equal the ID column, not
		/// IDPat, so "7" returns only the rows whose ID is 7.
		/// </summary>
		protected List<dati_Problemi> base_getList(string codice)
		{
			SqlCommand cmd = new SqlCommand(@"select * from [Problemi] 
				WHERE 1=1 ");
			// The null, empty and "-1" checks skip the filter. The parameter is VarChar 16, the
			// same size as ID in inserisci.
			if (!(codice == null || codice.ToString() == "" || codice.ToString()=="-1"))
			{
                cmd.CommandText = cmd.CommandText + " AND ID = @codice";
				cmd.Parameters.Add("codice", System.Data.SqlDbType.VarChar, 16);
				cmd.Parameters["codice"].Value = codice;
			}
		
			DataTable dt = database.getDataTableFromCmd(ref cmd);

			List<dati_Problemi> lista = new List<dati_Problemi>();
			foreach (DataRow dr in dt.Rows)
			{
				lista.Add(drToDataField(dr));
			}

			return lista;
		}

		/// <summary>
		/// Reached only when base_getItem found no row for pr and medpresc. ID and IDPat are stored
		/// as well, though neither is part of that lookup.
		/// </summary>
		private bool inserisci(dati_Problemi item)
		{
			SqlCommand cmd = new SqlCommand(@"insert into [Problemi] ([Pr], [ID], [IDPat], [DataInizio], [DataFine], [Nota], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Pr, @ID, @IDPat, @DataInizio, @DataFine, @Nota, @MedPresc, GETDATE(), @USER_UPDATE, GETDATE())");
			
			cmd.Parameters.Add("Pr", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("ID", System.Data.SqlDbType.VarChar, 16);
			cmd.Parameters.Add("IDPat", System.Data.SqlDbType.VarChar, 50);
			cmd.Parameters.Add("DataInizio", System.Data.SqlDbType.DateTime, 16);
			cmd.Parameters.Add("DataFine", System.Data.SqlDbType.DateTime, 16);
			cmd.Parameters.Add("Nota", System.Data.SqlDbType.VarChar, int.MaxValue);
			cmd.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar, 6);
			cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);

			cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
			cmd.Parameters["ID"].Value = database.CheckNull(item.id, "-1232356");
			cmd.Parameters["IDPat"].Value = database.CheckNull(item.idpat, "-1232356");
			cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
			cmd.Parameters["DataFine"].Value = database.CheckNull(item.datafine, "-1232356");
			cmd.Parameters["Nota"].Value = database.CheckNull(item.nota, "-1232356");
			cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// ID is in the SET list, so a save can change a row's ID while Pr and MedPresc stay fixed.
		/// For example, saving pr 5, medpresc "M1" with id "8" over a row whose ID was "7" leaves
		/// that row with ID "8". Pr, ID and MedPresc are assigned directly; the rest go through
		/// database.CheckNull.
		/// </summary>
		private bool modifica(dati_Problemi item)
		{
			SqlCommand cmd = new SqlCommand(@"update [Problemi] SET 
				[ID] = @ID, [IDPat] = @IDPat, [DataInizio] = @DataInizio, [DataFine] = @DataFine, [Nota] = @Nota, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Pr] = @Pr AND [MedPresc] = @MedPresc");
			
			cmd.Parameters.Add("Pr", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("ID", System.Data.SqlDbType.VarChar, 16);
			cmd.Parameters.Add("IDPat", System.Data.SqlDbType.VarChar, 50);
			cmd.Parameters.Add("DataInizio", System.Data.SqlDbType.DateTime, 16);
			cmd.Parameters.Add("DataFine", System.Data.SqlDbType.DateTime, 16);
			cmd.Parameters.Add("Nota", System.Data.SqlDbType.VarChar, int.MaxValue);
			cmd.Parameters.Add("MedPresc", System.Data.SqlDbType.VarChar, 6);
			cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
			cmd.Parameters["Pr"].Value = item.pr;
			cmd.Parameters["ID"].Value = item.id;
			cmd.Parameters["IDPat"].Value = database.CheckNull(item.idpat, "-1232356");
			cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
			cmd.Parameters["DataFine"].Value = database.CheckNull(item.datafine, "-1232356");
			cmd.Parameters["Nota"].Value = database.CheckNull(item.nota, "-1232356");
			cmd.Parameters["MedPresc"].Value = item.medpresc;
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// ID, IDPat, Nota and MedPresc turn DBNull into empty strings through ToString. Pr and
		/// both dates are set only when present; otherwise they keep the starting value of a new
		/// dati_Problemi.
		/// </summary>
		private dati_Problemi drToDataField(DataRow dr)
		{
			dati_Problemi item = new dati_Problemi();
			if (dr["Pr"] != System.DBNull.Value)
			{
				item.pr = Convert.ToInt32(dr["Pr"]);
			}
			item.id = dr["ID"].ToString();
			item.idpat = dr["IDPat"].ToString();
			if (dr["DataInizio"] != System.DBNull.Value)
			{
				item.datainizio = Convert.ToDateTime(dr["DataInizio"]);
			}
			if (dr["DataFine"] != System.DBNull.Value)
			{
				item.datafine = Convert.ToDateTime(dr["DataFine"]);
			}
			item.nota = dr["Nota"].ToString();
			item.medpresc = dr["MedPresc"].ToString();
			return item;
		}

		/// <summary>
		/// Returns false with no SQL when IsValid fails. The lookup uses only pr and medpresc, so
		/// two items that differ just in id address the same row, and the later save overwrites its
		/// ID.
		/// </summary>
		protected bool base_Salva(dati_Problemi item)
		{
			if (!item.IsValid())
			{
				return false;
			}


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

	public abstract class dati_ProblemiBase 
	{
		public virtual int pr { get; set;}
		public virtual string id { get; set;}
		public virtual string idpat { get; set;}
		public virtual DateTime datainizio { get; set;}
		public virtual DateTime datafine { get; set;}
		public virtual string nota { get; set;}
		public virtual string medpresc { get; set;}
		
		protected bool base_IsValid()
		{
			// All three conditions must hold: a nonzero pr, a non-empty id and a non-empty
			// medpresc. Example: pr 5, id "7" and medpresc "" gives false. IDPat and the dates are
			// not checked.
			if (pr == 0 || string.IsNullOrEmpty( Convert.ToString(id)) || string.IsNullOrEmpty( Convert.ToString(medpresc))) 
				return false;
				
			return true;
		}
	} 

}
