/*
 * Maps the SchedaFragilitaCognitiva table to objects carrying codice, anno, ten integer scores s1
 * to s10, and cf. The data type holds the values and a completeness check. The access type reads
 * rows by anno and cf or lists them by codice, and it deletes by anno and cf. It saves through
 * base_Salva, which looks the row up first and then chooses an insert or an update. Every command
 * runs through the database class's Execute or getDataTableFromCmd, and inserts and updates both
 * stamp Global.CodiceMedicoLogin and server-side times.
 */
namespace RalreNia {
	using System;
	using System.Data.SqlClient;
	using System.Collections.Generic;
	using System.Data;


    /// <summary>
    /// Unset scores stay 0, and drToDataField also leaves them 0 when the column is NULL, so once
    /// loaded a stored 0 and a missing score look the same.
    /// </summary>
    public abstract class dati_SchedaFragilitaCognitivaBase {
        public virtual int codice { get; set; }
        public virtual int anno { get; set; }
        public virtual int s1 { get; set; }
        public virtual int s2 { get; set; }
        public virtual int s3 { get; set; }
        public virtual int s4 { get; set; }
        public virtual int s5 { get; set; }
        public virtual int s6 { get; set; }
        public virtual int s7 { get; set; }
        public virtual int s8 { get; set; }
        public virtual int s9 { get; set; }
        public virtual int s10 { get; set; }
        public virtual string cf { get; set; }

		/// <summary>
		/// Returns false when codice or anno is 0 or cf is null or empty. The scores are not
		/// checked, so a record whose scores are all 0 still passes.
		/// </summary>
		protected bool base_IsValid() {
			if (this.codice == 0) return false;
			if (this.anno == 0) return false;
			if (String.IsNullOrEmpty(Convert.ToString(this.cf))) return false;
			return true;
		}
	}

	/// <summary>
	/// Holds no state; each method builds its own SqlCommand, so the methods can be called in any
	/// order.
	/// </summary>
	public abstract class SchedaFragilitaCognitivaBase {
		protected bool base_elimina(int anno, string cf) {
			SqlCommand cmd = new SqlCommand(@"delete from [SchedaFragilitaCognitiva] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters["Anno"].Value = anno;
			cmd.Parameters["CF"].Value = cf;
			// The anno and cf pair is the same key that base_getItem and modifica use; the result
			// is true only when database.Execute returns a nonzero value.
			return database.Execute(ref cmd) != 0;

		}

		protected dati_SchedaFragilitaCognitiva base_getItem(int anno, string cf) {
			SqlCommand cmd = new SqlCommand(@"select * from [SchedaFragilitaCognitiva] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters["Anno"].Value = anno;
			cmd.Parameters["CF"].Value = cf;
			DataTable dt = database.getDataTableFromCmd(ref cmd);
			RalreNia.dati_SchedaFragilitaCognitiva q = null;
			// Only the first matching row is mapped. No match returns null, and base_Salva takes
			// that null as the signal to insert.
			if (dt.Rows.Count > 0) {
				q = this.drToDataField(dt.Rows[0]);
			}
			return q;
		}

		/// <summary>
		/// The always-true WHERE 1=1 lets the optional Codice condition be appended with AND.
		/// </summary>
		protected List<RalreNia.dati_SchedaFragilitaCognitiva> base_getList(int codice) {
			SqlCommand cmd = new SqlCommand(@"select * from [SchedaFragilitaCognitiva] 
				WHERE 1=1 ");
			// if codice <> ""
			if ((codice.ToString() != "") && (codice.ToString() != "-1")) {
				cmd.CommandText += " AND [SchedaFragilitaCognitiva].Codice = @codice";
				cmd.Parameters.Add("codice", SqlDbType.Int, 4);
				cmd.Parameters["codice"].Value = codice;
			}
			DataTable dt = database.getDataTableFromCmd(ref cmd);
			List<RalreNia.dati_SchedaFragilitaCognitiva> q = new List<RalreNia.dati_SchedaFragilitaCognitiva>();
			// An empty result gives an empty list, never null.
			foreach (DataRow dr in dt.Rows) {
				q.Add(this.drToDataField(dr));
			}
			return q;
		}

		/// <summary>
		/// Writes a new row. TIME_UPDATE and TIME_SINC come from the server's GETDATE() rather than
		/// from the item, and USER_UPDATE comes from Global.CodiceMedicoLogin.
		/// </summary>
		private bool inserisci(dati_SchedaFragilitaCognitiva item) {
			SqlCommand cmd = new SqlCommand(@"insert into [SchedaFragilitaCognitiva] ([Codice], [Anno], [S1], [S2], [S3], [S4], [S5], [S6], [S7], [S8], [S9], [S10], [TIME_UPDATE], [USER_UPDATE], [CF], [TIME_SINC])
				  VALUES (@Codice, @Anno, @S1, @S2, @S3, @S4, @S5, @S6, @S7, @S8, @S9, @S10, GETDATE(), @USER_UPDATE, @CF, GETDATE())");
			cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("S1", SqlDbType.Int, 4);
			cmd.Parameters.Add("S2", SqlDbType.Int, 4);
			cmd.Parameters.Add("S3", SqlDbType.Int, 4);
			cmd.Parameters.Add("S4", SqlDbType.Int, 4);
			cmd.Parameters.Add("S5", SqlDbType.Int, 4);
			cmd.Parameters.Add("S6", SqlDbType.Int, 4);
			cmd.Parameters.Add("S7", SqlDbType.Int, 4);
			cmd.Parameters.Add("S8", SqlDbType.Int, 4);
			cmd.Parameters.Add("S9", SqlDbType.Int, 4);
			cmd.Parameters.Add("S10", SqlDbType.Int, 4);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			// Each item value passes through database.CheckNull with the same second argument
			// before it is bound.
			cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
			cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
			cmd.Parameters["S1"].Value = database.CheckNull(item.s1, "-1232356");
			cmd.Parameters["S2"].Value = database.CheckNull(item.s2, "-1232356");
			cmd.Parameters["S3"].Value = database.CheckNull(item.s3, "-1232356");
			cmd.Parameters["S4"].Value = database.CheckNull(item.s4, "-1232356");
			cmd.Parameters["S5"].Value = database.CheckNull(item.s5, "-1232356");
			cmd.Parameters["S6"].Value = database.CheckNull(item.s6, "-1232356");
			cmd.Parameters["S7"].Value = database.CheckNull(item.s7, "-1232356");
			cmd.Parameters["S8"].Value = database.CheckNull(item.s8, "-1232356");
			cmd.Parameters["S9"].Value = database.CheckNull(item.s9, "-1232356");
			cmd.Parameters["S10"].Value = database.CheckNull(item.s10, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
			return database.Execute(ref cmd) != 0;
		}

		/// <summary>
		/// Anno and CF select the row and are never changed here. Codice is overwritten, so saving
		/// with a different codice moves the sheet under it. As in inserisci, values go
		/// through CheckNull.
		/// </summary>
		private bool modifica(dati_SchedaFragilitaCognitiva item) {
			SqlCommand cmd = new SqlCommand(@"update [SchedaFragilitaCognitiva] SET 
				[Codice] = @Codice, [S1] = @S1, [S2] = @S2, [S3] = @S3, [S4] = @S4, [S5] = @S5, [S6] = @S6, [S7] = @S7, [S8] = @S8, [S9] = @S9, [S10] = @S10, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Anno] = @Anno AND [CF] = @CF");
			cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("S1", SqlDbType.Int, 4);
			cmd.Parameters.Add("S2", SqlDbType.Int, 4);
			cmd.Parameters.Add("S3", SqlDbType.Int, 4);
			cmd.Parameters.Add("S4", SqlDbType.Int, 4);
			cmd.Parameters.Add("S5", SqlDbType.Int, 4);
			cmd.Parameters.Add("S6", SqlDbType.Int, 4);
			cmd.Parameters.Add("S7", SqlDbType.Int, 4);
			cmd.Parameters.Add("S8", SqlDbType.Int, 4);
			cmd.Parameters.Add("S9", SqlDbType.Int, 4);
			cmd.Parameters.Add("S10", SqlDbType.Int, 4);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
			cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
			cmd.Parameters["S1"].Value = database.CheckNull(item.s1, "-1232356");
			cmd.Parameters["S2"].Value = database.CheckNull(item.s2, "-1232356");
			cmd.Parameters["S3"].Value = database.CheckNull(item.s3, "-1232356");
			cmd.Parameters["S4"].Value = database.CheckNull(item.s4, "-1232356");
			cmd.Parameters["S5"].Value = database.CheckNull(item.s5, "-1232356");
			cmd.Parameters["S6"].Value = database.CheckNull(item.s6, "-1232356");
			cmd.Parameters["S7"].Value = database.CheckNull(item.s7, "-1232356");
			cmd.Parameters["S8"].Value = database.CheckNull(item.s8, "-1232356");
			cmd.Parameters["S9"].Value = database.CheckNull(item.s9, "-1232356");
			cmd.Parameters["S10"].Value = database.CheckNull(item.s10, "-1232356");
			// The user stamp and both time columns are replaced on every update, so saving
			// unchanged scores still changes them.
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
			return database.Execute(ref cmd) != 0;
		}

		/// <summary>
		/// NULL columns are skipped and keep the new object's defaults, so ints stay 0. Any
		/// non-NULL value must convert to Int32, or Convert.ToInt32 throws.
		/// </summary>
		private dati_SchedaFragilitaCognitiva drToDataField(DataRow dr) {
			RalreNia.dati_SchedaFragilitaCognitiva q = new RalreNia.dati_SchedaFragilitaCognitiva();
			if (dr["Codice"] != DBNull.Value) {
				q.codice = Convert.ToInt32(dr["Codice"]);
			}
			if (dr["Anno"] != DBNull.Value) {
				q.anno = Convert.ToInt32(dr["Anno"]);
			}
			if (dr["S1"] != DBNull.Value) {
				q.s1 = Convert.ToInt32(dr["S1"]);
			}
			if (dr["S2"] != DBNull.Value) {
				q.s2 = Convert.ToInt32(dr["S2"]);
			}
			if (dr["S3"] != DBNull.Value) {
				q.s3 = Convert.ToInt32(dr["S3"]);
			}
			if (dr["S4"] != DBNull.Value) {
				q.s4 = Convert.ToInt32(dr["S4"]);
			}
			if (dr["S5"] != DBNull.Value) {
				q.s5 = Convert.ToInt32(dr["S5"]);
			}
			if (dr["S6"] != DBNull.Value) {
				q.s6 = Convert.ToInt32(dr["S6"]);
			}
			if (dr["S7"] != DBNull.Value) {
				q.s7 = Convert.ToInt32(dr["S7"]);
			}
			if (dr["S8"] != DBNull.Value) {
				q.s8 = Convert.ToInt32(dr["S8"]);
			}
			if (dr["S9"] != DBNull.Value) {
				q.s9 = Convert.ToInt32(dr["S9"]);
			}
			if (dr["S10"] != DBNull.Value) {
				q.s10 = Convert.ToInt32(dr["S10"]);
			}
			// CF is read without a DBNull check; DBNull.ToString() gives an empty string, so a
			// NULL CF is loaded as "".
			q.cf = dr["CF"].ToString();
			return q;
		}

		/// <summary>
		/// Returns false without touching the database when item.IsValid() fails. Otherwise it
		/// looks up the row by anno and cf: no row leads to inserisci and an existing row to
		/// modifica, and the result of that write is returned. A null item throws
		/// NullReferenceException at the first call.
		/// </summary>
		protected bool base_Salva(dati_SchedaFragilitaCognitiva item) {
			if (!item.IsValid()) return false;
			if (this.base_getItem(item.anno, item.cf) == null) {
				return inserisci(item);
			} else {
				return modifica(item);
			}
		}

	}
}
