/*
 * Maps the SchedaFragilitaComunicazione table to objects holding codice, anno, six integer
 * ratings, two yes/no flags and cf. The data type carries the values and a completeness check. The
 * access type reads, lists, deletes and saves rows through the database class's
 * getDataTableFromCmd and Execute. Rows are identified by anno plus cf: base_Salva first reads by
 * that pair, then inserts when nothing is found or updates when a row exists. Both writes record
 * Global.CodiceMedicoLogin and server times.
 */
namespace RalreNia {
	using System;
	using System.Data.SqlClient;
	using System.Collections.Generic;
	using System.Data;


    /// <summary>
    /// Properties default to 0, false and null. Rows read with NULL columns keep these defaults, so
    /// a 0 rating or a false flag can mean either a stored value or no value.
    /// </summary>
    public abstract class dati_SchedaFragilitaComunicazioneBase {
        public virtual int codice { get; set; }
        public virtual int anno { get; set; }
        public virtual int assistenzainfermieristica { get; set; }
        public virtual int condizionisociali { get; set; }
        public virtual bool pericolofugaaggressivo { get; set; }
        public virtual bool soggettonecessitaassistenza { get; set; }
        public virtual int linguaggiocomprensione { get; set; }
        public virtual int linguaggioproduzione { get; set; }
        public virtual int udito { get; set; }
        public virtual int vista { get; set; }
        public virtual string cf { get; set; }

		/// <summary>
		/// Only codice, anno and cf are required. It returns false when codice or anno is 0 or cf
		/// is null or empty; ratings and flags are not inspected.
		/// </summary>
		protected bool base_IsValid() {
			if (this.codice == 0) return false;
			if (this.anno == 0) return false;
			if (String.IsNullOrEmpty(Convert.ToString(this.cf))) return false;
			return true;
		}
	}

	/// <summary>
	/// Holds no state; every method creates and fills its own SqlCommand, so calls need no
	/// particular order.
	/// </summary>
	public abstract class SchedaFragilitaComunicazioneBase {
		protected bool base_elimina(int anno, string cf) {
			SqlCommand cmd = new SqlCommand(@"delete from [SchedaFragilitaComunicazione] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters["Anno"].Value = anno;
			cmd.Parameters["CF"].Value = cf;
			// Deletes by the anno and cf pair; the result is true only when database.Execute
			// returns a nonzero value.
			return database.Execute(ref cmd) != 0;

		}

		/// <summary>
		/// Only the first matching row is turned into an object. No match returns null, and
		/// base_Salva relies on that null to choose an insert.
		/// </summary>
		protected dati_SchedaFragilitaComunicazione base_getItem(int anno, string cf) {
			SqlCommand cmd = new SqlCommand(@"select * from [SchedaFragilitaComunicazione] 
				WHERE [Anno] = @Anno AND [CF] = @CF");
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters["Anno"].Value = anno;
			cmd.Parameters["CF"].Value = cf;
			DataTable dt = database.getDataTableFromCmd(ref cmd);
			RalreNia.dati_SchedaFragilitaComunicazione q = null;
			if (dt.Rows.Count > 0) {
				q = this.drToDataField(dt.Rows[0]);
			}
			return q;
		}

		/// <summary>
		/// The WHERE 1=1 base lets the optional Codice condition be appended with AND.
		/// </summary>
		protected List<RalreNia.dati_SchedaFragilitaComunicazione> base_getList(int codice) {
			SqlCommand cmd = new SqlCommand(@"select * from [SchedaFragilitaComunicazione] 
				WHERE 1=1 ");
			// if codice <> ""
			if ((codice.ToString() != "") && (codice.ToString() != "-1")) {
				cmd.CommandText += " AND [SchedaFragilitaComunicazione].Codice = @codice";
				cmd.Parameters.Add("codice", SqlDbType.Int, 4);
				cmd.Parameters["codice"].Value = codice;
			}
			DataTable dt = database.getDataTableFromCmd(ref cmd);
			List<RalreNia.dati_SchedaFragilitaComunicazione> q = new List<RalreNia.dati_SchedaFragilitaComunicazione>();
			// Rows are mapped in the order the table returns them; no rows gives an empty list.
			foreach (DataRow dr in dt.Rows) {
				q.Add(this.drToDataField(dr));
			}
			return q;
		}

		/// <summary>
		/// Inserts a new row. Both time columns are filled by GETDATE() on the server, and
		/// USER_UPDATE is filled from Global.CodiceMedicoLogin, not from the item.
		/// </summary>
		private bool inserisci(dati_SchedaFragilitaComunicazione item) {
			SqlCommand cmd = new SqlCommand(@"insert into [SchedaFragilitaComunicazione] ([Codice], [Anno], [AssistenzaInfermieristica], [CondizioniSociali], [PericoloFugaAggressivo], [SoggettoNecessitaAssistenza], [LinguaggioComprensione], [LinguaggioProduzione], [Udito], [Vista], [TIME_UPDATE], [USER_UPDATE], [CF], [TIME_SINC])
				  VALUES (@Codice, @Anno, @AssistenzaInfermieristica, @CondizioniSociali, @PericoloFugaAggressivo, @SoggettoNecessitaAssistenza, @LinguaggioComprensione, @LinguaggioProduzione, @Udito, @Vista, GETDATE(), @USER_UPDATE, @CF, GETDATE())");
			cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("AssistenzaInfermieristica", SqlDbType.Int, 4);
			cmd.Parameters.Add("CondizioniSociali", SqlDbType.Int, 4);
			// The two flags are bound as SqlDbType.Bit, so the bool values go to bit columns;
			// drToDataField reads them back with Convert.ToBoolean.
			cmd.Parameters.Add("PericoloFugaAggressivo", SqlDbType.Bit, 2);
			cmd.Parameters.Add("SoggettoNecessitaAssistenza", SqlDbType.Bit, 2);
			cmd.Parameters.Add("LinguaggioComprensione", SqlDbType.Int, 4);
			cmd.Parameters.Add("LinguaggioProduzione", SqlDbType.Int, 4);
			cmd.Parameters.Add("Udito", SqlDbType.Int, 4);
			cmd.Parameters.Add("Vista", SqlDbType.Int, 4);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			// Every item value, flags included, goes through database.CheckNull with the same
			// second argument before it is bound.
			cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
			cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
			cmd.Parameters["AssistenzaInfermieristica"].Value = database.CheckNull(item.assistenzainfermieristica, "-1232356");
			cmd.Parameters["CondizioniSociali"].Value = database.CheckNull(item.condizionisociali, "-1232356");
			cmd.Parameters["PericoloFugaAggressivo"].Value = database.CheckNull(item.pericolofugaaggressivo, "-1232356");
			cmd.Parameters["SoggettoNecessitaAssistenza"].Value = database.CheckNull(item.soggettonecessitaassistenza, "-1232356");
			cmd.Parameters["LinguaggioComprensione"].Value = database.CheckNull(item.linguaggiocomprensione, "-1232356");
			cmd.Parameters["LinguaggioProduzione"].Value = database.CheckNull(item.linguaggioproduzione, "-1232356");
			cmd.Parameters["Udito"].Value = database.CheckNull(item.udito, "-1232356");
			cmd.Parameters["Vista"].Value = database.CheckNull(item.vista, "-1232356");
			// Global.CodiceMedicoLogin is assigned directly, without CheckNull, into a parameter
			// declared six characters wide.
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
			return database.Execute(ref cmd) != 0;
		}

		/// <summary>
		/// Rewrites Codice and every rating and flag of the row with this Anno and CF. Those two
		/// only select the row and are never changed. As in inserisci, values go through
		/// CheckNull.
		/// </summary>
		private bool modifica(dati_SchedaFragilitaComunicazione item) {
			SqlCommand cmd = new SqlCommand(@"update [SchedaFragilitaComunicazione] SET 
				[Codice] = @Codice, [AssistenzaInfermieristica] = @AssistenzaInfermieristica, [CondizioniSociali] = @CondizioniSociali, [PericoloFugaAggressivo] = @PericoloFugaAggressivo, [SoggettoNecessitaAssistenza] = @SoggettoNecessitaAssistenza, [LinguaggioComprensione] = @LinguaggioComprensione, [LinguaggioProduzione] = @LinguaggioProduzione, [Udito] = @Udito, [Vista] = @Vista, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Anno] = @Anno AND [CF] = @CF");
			cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("AssistenzaInfermieristica", SqlDbType.Int, 4);
			cmd.Parameters.Add("CondizioniSociali", SqlDbType.Int, 4);
			cmd.Parameters.Add("PericoloFugaAggressivo", SqlDbType.Bit, 2);
			cmd.Parameters.Add("SoggettoNecessitaAssistenza", SqlDbType.Bit, 2);
			cmd.Parameters.Add("LinguaggioComprensione", SqlDbType.Int, 4);
			cmd.Parameters.Add("LinguaggioProduzione", SqlDbType.Int, 4);
			cmd.Parameters.Add("Udito", SqlDbType.Int, 4);
			cmd.Parameters.Add("Vista", SqlDbType.Int, 4);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
			cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
			cmd.Parameters["AssistenzaInfermieristica"].Value = database.CheckNull(item.assistenzainfermieristica, "-1232356");
			cmd.Parameters["CondizioniSociali"].Value = database.CheckNull(item.condizionisociali, "-1232356");
			cmd.Parameters["PericoloFugaAggressivo"].Value = database.CheckNull(item.pericolofugaaggressivo, "-1232356");
			cmd.Parameters["SoggettoNecessitaAssistenza"].Value = database.CheckNull(item.soggettonecessitaassistenza, "-1232356");
			cmd.Parameters["LinguaggioComprensione"].Value = database.CheckNull(item.linguaggiocomprensione, "-1232356");
			cmd.Parameters["LinguaggioProduzione"].Value = database.CheckNull(item.linguaggioproduzione, "-1232356");
			cmd.Parameters["Udito"].Value = database.CheckNull(item.udito, "-1232356");
			cmd.Parameters["Vista"].Value = database.CheckNull(item.vista, "-1232356");
			// As in the insert, the stamp comes from Global.CodiceMedicoLogin at save time, so the
			// last saver is recorded, and both times are reset on every update.
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
			return database.Execute(ref cmd) != 0;
		}

		/// <summary>
		/// NULL columns are skipped and keep the defaults. Non-NULL values are converted with
		/// Convert.ToInt32 or Convert.ToBoolean, which throw on values they cannot convert.
		/// </summary>
		private dati_SchedaFragilitaComunicazione drToDataField(DataRow dr) {
			RalreNia.dati_SchedaFragilitaComunicazione q = new RalreNia.dati_SchedaFragilitaComunicazione();
			if (dr["Codice"] != DBNull.Value) {
				q.codice = Convert.ToInt32(dr["Codice"]);
			}
			if (dr["Anno"] != DBNull.Value) {
				q.anno = Convert.ToInt32(dr["Anno"]);
			}
			if (dr["AssistenzaInfermieristica"] != DBNull.Value) {
				q.assistenzainfermieristica = Convert.ToInt32(dr["AssistenzaInfermieristica"]);
			}
			if (dr["CondizioniSociali"] != DBNull.Value) {
				q.condizionisociali = Convert.ToInt32(dr["CondizioniSociali"]);
			}
			if (dr["PericoloFugaAggressivo"] != DBNull.Value) {
				q.pericolofugaaggressivo = Convert.ToBoolean(dr["PericoloFugaAggressivo"]);
			}
			if (dr["SoggettoNecessitaAssistenza"] != DBNull.Value) {
				q.soggettonecessitaassistenza = Convert.ToBoolean(dr["SoggettoNecessitaAssistenza"]);
			}
			if (dr["LinguaggioComprensione"] != DBNull.Value) {
				q.linguaggiocomprensione = Convert.ToInt32(dr["LinguaggioComprensione"]);
			}
			if (dr["LinguaggioProduzione"] != DBNull.Value) {
				q.linguaggioproduzione = Convert.ToInt32(dr["LinguaggioProduzione"]);
			}
			if (dr["Udito"] != DBNull.Value) {
				q.udito = Convert.ToInt32(dr["Udito"]);
			}
			if (dr["Vista"] != DBNull.Value) {
				q.vista = Convert.ToInt32(dr["Vista"]);
			}
			// CF has no DBNull check; DBNull.ToString() returns an empty string, so a NULL CF
			// loads as "", which base_IsValid would reject.
			q.cf = dr["CF"].ToString();
			return q;
		}

		/// <summary>
		/// Returns false with no database access when item.IsValid() fails. Otherwise base_getItem
		/// runs by anno and cf, then inserisci runs when it returns null or modifica when it finds
		/// a row, and the write's result is returned. Example: a first save for a given anno and cf
		/// inserts, and a second save with the same pair updates that row.
		/// </summary>
		protected bool base_Salva(dati_SchedaFragilitaComunicazione item) {
			if (!item.IsValid()) return false;
			if (this.base_getItem(item.anno, item.cf) == null) {
				return inserisci(item);
			} else {
				return modifica(item);
			}
		}

	}
}
