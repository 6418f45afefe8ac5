/*
 * Reads and writes rows of the Prestazioni table, keyed by the single column CodicePrest, and maps
 * them to dati_Prestazioni. base_getItem and base_getList build objects through drToDataField.
 * base_Salva checks item.IsValid, then uses base_getItem to pick inserisci or modifica. Writes go
 * through the shared database helper and stamp TIME_UPDATE and TIME_SINC with GETDATE() and
 * USER_UPDATE with Global.CodiceMedicoLogin. dati_PrestazioniBase carries the fields and requires
 * only a non-empty CodicePrest.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;

namespace RalreNia
{
	public abstract class PrestazioniBase
	{
		/// <summary>
		/// Removes the rows whose CodicePrest equals the argument. The result is true when
		/// database.Execute returns a nonzero value.
		/// </summary>
		protected bool base_elimina(string codiceprest)
		{
			SqlCommand cmd = new SqlCommand(@"delete from [Prestazioni] 
				WHERE [CodicePrest] = @CodicePrest");
			cmd.Parameters.Add("CodicePrest", System.Data.SqlDbType.VarChar, 50);

					
            cmd.Parameters["CodicePrest"].Value = codiceprest;
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// Returns null when nothing matches, otherwise only the first row is mapped. base_Salva
		/// uses that null to choose insertion.
		/// </summary>
		protected dati_Prestazioni base_getItem(string codiceprest)
		{
			SqlCommand cmd = new SqlCommand(@"select * from [Prestazioni] 
				WHERE [CodicePrest] = @CodicePrest");
			cmd.Parameters.Add("CodicePrest", System.Data.SqlDbType.VarChar, 50);
			
			cmd.Parameters["CodicePrest"].Value = codiceprest;
			DataTable dt = database.getDataTableFromCmd(ref cmd);

			dati_Prestazioni item = null;
			if (dt.Rows.Count > 0)
			{
				item = drToDataField(dt.Rows[0]);
			}



			return item;
		}

		/// <summary>
		/// Takes no filter: WHERE 1=1 adds no condition, so the whole table is read in whatever
		/// order the server returns it. An empty table gives an empty list.
		/// </summary>
		protected List<dati_Prestazioni> base_getList()
		{
			SqlCommand cmd = new SqlCommand(@"select * from [Prestazioni] 
				WHERE 1=1 ");
			
			DataTable dt = database.getDataTableFromCmd(ref cmd);

			List<dati_Prestazioni> lista = new List<dati_Prestazioni>();
			foreach (DataRow dr in dt.Rows)
			{
				lista.Add(drToDataField(dr));
			}

			return lista;
		}

		/// <summary>
		/// Reached only from base_Salva when no row has this CodicePrest. USER_UPDATE comes from
		/// Global.CodiceMedicoLogin, not from item. DescAlias and Note are declared with size
		/// int.MaxValue, the same as in modifica.
		/// </summary>
		private bool inserisci(dati_Prestazioni item)
		{
			SqlCommand cmd = new SqlCommand(@"insert into [Prestazioni] ([CodicePrest], [CodiceCateg], [Descrizione], [TARIFFA], [DescAlias], [Note], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@CodicePrest, @CodiceCateg, @Descrizione, @TARIFFA, @DescAlias, @Note, GETDATE(), @USER_UPDATE, GETDATE())");
			
			cmd.Parameters.Add("CodicePrest", System.Data.SqlDbType.VarChar, 50);
			cmd.Parameters.Add("CodiceCateg", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("Descrizione", System.Data.SqlDbType.VarChar, 255);
			cmd.Parameters.Add("TARIFFA", System.Data.SqlDbType.VarChar, 255);
			cmd.Parameters.Add("DescAlias", System.Data.SqlDbType.VarChar, int.MaxValue);
			cmd.Parameters.Add("Note", System.Data.SqlDbType.VarChar, int.MaxValue);
			cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);

			cmd.Parameters["CodicePrest"].Value = database.CheckNull(item.codiceprest, "-1232356");
			cmd.Parameters["CodiceCateg"].Value = database.CheckNull(item.codicecateg, "-1232356");
			cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
			cmd.Parameters["TARIFFA"].Value = database.CheckNull(item.tariffa, "-1232356");
			cmd.Parameters["DescAlias"].Value = database.CheckNull(item.descalias, "-1232356");
			cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// Rewrites every non-key column of the row found by CodicePrest. CodicePrest and
		/// CodiceCateg are assigned directly, and the text values go through database.CheckNull.
		/// </summary>
		private bool modifica(dati_Prestazioni item)
		{
			SqlCommand cmd = new SqlCommand(@"update [Prestazioni] SET 
				[CodiceCateg] = @CodiceCateg, [Descrizione] = @Descrizione, [TARIFFA] = @TARIFFA, [DescAlias] = @DescAlias, [Note] = @Note, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [CodicePrest] = @CodicePrest");
			
			cmd.Parameters.Add("CodicePrest", System.Data.SqlDbType.VarChar, 50);
			cmd.Parameters.Add("CodiceCateg", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("Descrizione", System.Data.SqlDbType.VarChar, 255);
			cmd.Parameters.Add("TARIFFA", System.Data.SqlDbType.VarChar, 255);
			cmd.Parameters.Add("DescAlias", System.Data.SqlDbType.VarChar, int.MaxValue);
			cmd.Parameters.Add("Note", System.Data.SqlDbType.VarChar, int.MaxValue);
			cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
			cmd.Parameters["CodicePrest"].Value = item.codiceprest;
			cmd.Parameters["CodiceCateg"].Value = item.codicecateg;
			cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
			cmd.Parameters["TARIFFA"].Value = database.CheckNull(item.tariffa, "-1232356");
			cmd.Parameters["DescAlias"].Value = database.CheckNull(item.descalias, "-1232356");
			cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// Text columns become empty strings when DBNull, because of ToString. CodiceCateg is
		/// converted only when present; otherwise it keeps the starting value of a new
		/// dati_Prestazioni.
		/// </summary>
		private dati_Prestazioni drToDataField(DataRow dr)
		{
			dati_Prestazioni item = new dati_Prestazioni();
			item.codiceprest = dr["CodicePrest"].ToString();
			if (dr["CodiceCateg"] != System.DBNull.Value)
			{
				item.codicecateg = Convert.ToInt32(dr["CodiceCateg"]);
			}
			item.descrizione = dr["Descrizione"].ToString();
			item.tariffa = dr["TARIFFA"].ToString();
			item.descalias = dr["DescAlias"].ToString();
			item.note = dr["Note"].ToString();
			return item;
		}

		/// <summary>
		/// An invalid item returns false before any SQL runs. Example: codiceprest "" fails
		/// IsValid; "X10" with no stored row goes to inserisci, and a second save of "X10" goes to
		/// modifica.
		/// </summary>
		protected bool base_Salva(dati_Prestazioni item)
		{
			if (!item.IsValid())
			{
				return false;
			}


			if (base_getItem(item.codiceprest) == null)
			{
				return inserisci(item);
			}
			else
			{
				return modifica(item);
			}
		}
	}

	public abstract class dati_PrestazioniBase 
	{
		public virtual string codiceprest { get; set;}
		public virtual int codicecateg { get; set;}
		public virtual string descrizione { get; set;}
		public virtual string tariffa { get; set;}
		public virtual string descalias { get; set;}
		public virtual string note { get; set;}
		
		/// <summary>
		/// codicecateg is not checked, so 0 is accepted; only a null or empty codiceprest fails.
		/// </summary>
		protected bool base_IsValid()
		{
			if (string.IsNullOrEmpty( Convert.ToString(codiceprest))) 
				return false;
				
			return true;
		}
	} 

}
