/*
 * Reads and writes rows of the Pressione table, each identified by the pair Codice and Pr, and
 * turns them into dati_Pressione objects. Derived classes reach the table through the protected
 * base_ methods. The two readers build every object with drToDataField. base_Salva first checks
 * item.IsValid, then looks the pair up with base_getItem to choose between the private inserisci
 * and modifica. Every command runs through the shared database helper, and both writes stamp
 * TIME_UPDATE and TIME_SINC with the server's GETDATE() and USER_UPDATE with
 * Global.CodiceMedicoLogin. dati_PressioneBase holds the fields and the key check.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;

namespace RalreNia
{
	/// <summary>
	/// Abstract, so its protected methods are used only through a subclass. It keeps no state
	/// between calls: each method builds and runs its own SqlCommand.
	/// </summary>
	public abstract class PressioneBase
	{
		/// <summary>
		/// Deletes only the rows that match both Codice and Pr. The result is true when
		/// database.Execute returns a nonzero value, the same success test every writer in this
		/// class uses.
		/// </summary>
		protected bool base_elimina(string codice, int pr)
		{
			SqlCommand cmd = new SqlCommand(@"delete from [Pressione] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
			cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
			cmd.Parameters.Add("Pr", System.Data.SqlDbType.Int, 4);

					
            cmd.Parameters["Codice"].Value = codice;
			cmd.Parameters["Pr"].Value = pr;
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// Returns null when no row matches the pair, otherwise only the first returned row mapped
		/// by drToDataField. base_Salva relies on that null to decide that the item must be
		/// inserted.
		/// </summary>
		protected dati_Pressione base_getItem(string codice, int pr)
		{
			SqlCommand cmd = new SqlCommand(@"select * from [Pressione] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
			cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
			cmd.Parameters.Add("Pr", System.Data.SqlDbType.Int, 4);
			
			cmd.Parameters["Codice"].Value = codice;
			cmd.Parameters["Pr"].Value = pr;
			DataTable dt = database.getDataTableFromCmd(ref cmd);

			dati_Pressione item = null;
			if (dt.Rows.Count > 0)
			{
				item = drToDataField(dt.Rows[0]);
			}



			return item;
		}

		/// <summary>
		/// A null, empty or "-1" codice drops the filter, so the whole table is read. Any other
		/// value adds the Codice condition. WHERE 1=1 lets that condition be appended with AND
		/// whether or not it is present.
		/// </summary>
		protected List<dati_Pressione> base_getList(string codice)
		{
			SqlCommand cmd = new SqlCommand(@"select * from [Pressione] 
				WHERE 1=1 ");
			if (!(codice == null || codice.ToString() == "" || codice.ToString()=="-1"))
			{
                // This is equality, not a substring match: codice "12" does not return rows whose
                // code is "A123" or "9120".
                cmd.CommandText = cmd.CommandText + " AND [Pressione].Codice = @codice";
				cmd.Parameters.Add("codice", System.Data.SqlDbType.VarChar, 16);
				cmd.Parameters["codice"].Value = codice;
			}
		
			DataTable dt = database.getDataTableFromCmd(ref cmd);

			// An empty result gives an empty list, never null.
			List<dati_Pressione> lista = new List<dati_Pressione>();
			foreach (DataRow dr in dt.Rows)
			{
				lista.Add(drToDataField(dr));
			}

			return lista;
		}

		/// <summary>
		/// Called only from base_Salva, after base_getItem found no row for this Codice and Pr.
		/// USER_UPDATE is always taken from Global.CodiceMedicoLogin, not from item, and both
		/// timestamps are set by the server through GETDATE().
		/// </summary>
		private bool inserisci(dati_Pressione item)
		{
			SqlCommand cmd = new SqlCommand(@"insert into [Pressione] ([Codice], [Pr], [Data], [Ora], [Pmax], [Pmin], [Fc], [Peso], [Altezza], [Braccio], [TIME_UPDATE], [USER_UPDATE], [Fumo], [CirconferenzaVita], [BMI], [Classificazione], [RischioMalattie], [TIME_SINC])
				  VALUES (@Codice, @Pr, @Data, @Ora, @Pmax, @Pmin, @Fc, @Peso, @Altezza, @Braccio, GETDATE(), @USER_UPDATE, @Fumo, @CirconferenzaVita, @BMI, @Classificazione, @RischioMalattie, GETDATE())");
			
			cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
			cmd.Parameters.Add("Pr", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("Data", System.Data.SqlDbType.DateTime, 16);
			cmd.Parameters.Add("Ora", System.Data.SqlDbType.VarChar, 10);
			cmd.Parameters.Add("Pmax", System.Data.SqlDbType.VarChar, 3);
			cmd.Parameters.Add("Pmin", System.Data.SqlDbType.VarChar, 3);
			cmd.Parameters.Add("Fc", System.Data.SqlDbType.VarChar, 3);
			cmd.Parameters.Add("Peso", System.Data.SqlDbType.Float, 8);
			cmd.Parameters.Add("Altezza", System.Data.SqlDbType.Float, 8);
			cmd.Parameters.Add("Braccio", System.Data.SqlDbType.VarChar, 2);
			cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Fumo", System.Data.SqlDbType.Bit, 2);
			cmd.Parameters.Add("CirconferenzaVita", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("BMI", System.Data.SqlDbType.Float, 8);
			cmd.Parameters.Add("Classificazione", System.Data.SqlDbType.VarChar, 255);
			cmd.Parameters.Add("RischioMalattie", System.Data.SqlDbType.VarChar, 255);

			// Every value taken from item, the key fields Codice and Pr included, passes through
			// database.CheckNull with the same second argument.
			cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
			cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
			cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
			cmd.Parameters["Ora"].Value = database.CheckNull(item.ora, "-1232356");
			cmd.Parameters["Pmax"].Value = database.CheckNull(item.pmax, "-1232356");
			cmd.Parameters["Pmin"].Value = database.CheckNull(item.pmin, "-1232356");
			cmd.Parameters["Fc"].Value = database.CheckNull(item.fc, "-1232356");
			cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
			cmd.Parameters["Altezza"].Value = database.CheckNull(item.altezza, "-1232356");
			cmd.Parameters["Braccio"].Value = database.CheckNull(item.braccio, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["Fumo"].Value = database.CheckNull(item.fumo, "-1232356");
			cmd.Parameters["CirconferenzaVita"].Value = database.CheckNull(item.circonferenzavita, "-1232356");
			cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
			cmd.Parameters["Classificazione"].Value = database.CheckNull(item.classificazione, "-1232356");
			cmd.Parameters["RischioMalattie"].Value = database.CheckNull(item.rischiomalattie, "-1232356");
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// Updates every non-key column of the row that matches Codice and Pr; the keys appear only
		/// in WHERE. A changed key therefore never reaches an existing row: base_Salva finds no
		/// match and inserts instead. For example, saving pr 4 when only pr 3 is stored adds a new
		/// row.
		/// </summary>
		private bool modifica(dati_Pressione item)
		{
			SqlCommand cmd = new SqlCommand(@"update [Pressione] SET 
				[Data] = @Data, [Ora] = @Ora, [Pmax] = @Pmax, [Pmin] = @Pmin, [Fc] = @Fc, [Peso] = @Peso, [Altezza] = @Altezza, [Braccio] = @Braccio, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Fumo] = @Fumo, [CirconferenzaVita] = @CirconferenzaVita, [BMI] = @BMI, [Classificazione] = @Classificazione, [RischioMalattie] = @RischioMalattie, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
			
			cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
			cmd.Parameters.Add("Pr", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("Data", System.Data.SqlDbType.DateTime, 16);
			cmd.Parameters.Add("Ora", System.Data.SqlDbType.VarChar, 10);
			cmd.Parameters.Add("Pmax", System.Data.SqlDbType.VarChar, 3);
			cmd.Parameters.Add("Pmin", System.Data.SqlDbType.VarChar, 3);
			cmd.Parameters.Add("Fc", System.Data.SqlDbType.VarChar, 3);
			cmd.Parameters.Add("Peso", System.Data.SqlDbType.Float, 8);
			cmd.Parameters.Add("Altezza", System.Data.SqlDbType.Float, 8);
			cmd.Parameters.Add("Braccio", System.Data.SqlDbType.VarChar, 2);
			cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Fumo", System.Data.SqlDbType.Bit, 2);
			cmd.Parameters.Add("CirconferenzaVita", System.Data.SqlDbType.Int, 4);
			cmd.Parameters.Add("BMI", System.Data.SqlDbType.Float, 8);
			cmd.Parameters.Add("Classificazione", System.Data.SqlDbType.VarChar, 255);
			cmd.Parameters.Add("RischioMalattie", System.Data.SqlDbType.VarChar, 255);
			// Unlike inserisci, the key values here are assigned as they are, without
			// database.CheckNull.
			cmd.Parameters["Codice"].Value = item.codice;
			cmd.Parameters["Pr"].Value = item.pr;
			cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
			cmd.Parameters["Ora"].Value = database.CheckNull(item.ora, "-1232356");
			cmd.Parameters["Pmax"].Value = database.CheckNull(item.pmax, "-1232356");
			cmd.Parameters["Pmin"].Value = database.CheckNull(item.pmin, "-1232356");
			cmd.Parameters["Fc"].Value = database.CheckNull(item.fc, "-1232356");
			// Peso, Altezza, Fumo, CirconferenzaVita and BMI are declared as value types on
			// dati_PressioneBase, so they are sent as plain numbers or a bit: 0 or false when
			// never set.
			cmd.Parameters["Peso"].Value = item.peso;
			cmd.Parameters["Altezza"].Value = item.altezza;
			cmd.Parameters["Braccio"].Value = database.CheckNull(item.braccio, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["Fumo"].Value = item.fumo;
			cmd.Parameters["CirconferenzaVita"].Value = item.circonferenzavita;
			cmd.Parameters["BMI"].Value = item.bmi;
			cmd.Parameters["Classificazione"].Value = database.CheckNull(item.classificazione, "-1232356");
			cmd.Parameters["RischioMalattie"].Value = database.CheckNull(item.rischiomalattie, "-1232356");
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// String columns use ToString, which turns a DBNull into an empty string. Value-type
		/// columns are converted only when they are not DBNull; otherwise they keep whatever a new
		/// dati_Pressione starts with. For example, a row with NULL Peso gives the object's initial
		/// peso, while a NULL Ora gives "".
		/// </summary>
		private dati_Pressione drToDataField(DataRow dr)
		{
			dati_Pressione item = new dati_Pressione();
			item.codice = dr["Codice"].ToString();
			if (dr["Pr"] != System.DBNull.Value)
			{
				item.pr = Convert.ToInt32(dr["Pr"]);
			}
			if (dr["Data"] != System.DBNull.Value)
			{
				item.data = Convert.ToDateTime(dr["Data"]);
			}
			item.ora = dr["Ora"].ToString();
			item.pmax = dr["Pmax"].ToString();
			item.pmin = dr["Pmin"].ToString();
			item.fc = dr["Fc"].ToString();
			if (dr["Peso"] != System.DBNull.Value)
			{
				item.peso = Convert.ToDouble(dr["Peso"]);
			}
			if (dr["Altezza"] != System.DBNull.Value)
			{
				item.altezza = Convert.ToDouble(dr["Altezza"]);
			}
			item.braccio = dr["Braccio"].ToString();
			if (dr["Fumo"] != System.DBNull.Value)
			{
				item.fumo = Convert.ToBoolean(dr["Fumo"]);
			}
			if (dr["CirconferenzaVita"] != System.DBNull.Value)
			{
				item.circonferenzavita = Convert.ToInt32(dr["CirconferenzaVita"]);
			}
			if (dr["BMI"] != System.DBNull.Value)
			{
				item.bmi = Convert.ToDouble(dr["BMI"]);
			}
			item.classificazione = dr["Classificazione"].ToString();
			item.rischiomalattie = dr["RischioMalattie"].ToString();
			return item;
		}

		/// <summary>
		/// Returns false without touching the database when item.IsValid() fails. Otherwise it runs
		/// one extra select to test whether the row exists, then modifica or inserisci. Example:
		/// codice "A1" with pr 2 and no stored row is inserted, and saving it again updates that
		/// same row.
		/// </summary>
		protected bool base_Salva(dati_Pressione item)
		{
			if (!item.IsValid())
			{
				return false;
			}


			if (base_getItem(item.codice, item.pr) == null)
			{
				return inserisci(item);
			}
			else
			{
				return modifica(item);
			}
		}
	}

	/// <summary>
	/// A property bag whose members are all virtual, so a subclass may override any of them.
	/// base_IsValid checks only the key pair.
	/// </summary>
	public abstract class dati_PressioneBase 
	{
		public virtual string codice { get; set;}
		public virtual int pr { get; set;}
		public virtual DateTime data { get; set;}
		public virtual string ora { get; set;}
		public virtual string pmax { get; set;}
		public virtual string pmin { get; set;}
		public virtual string fc { get; set;}
		public virtual double peso { get; set;}
		public virtual double altezza { get; set;}
		public virtual string braccio { get; set;}
		public virtual bool fumo { get; set;}
		public virtual int circonferenzavita { get; set;}
		public virtual double bmi { get; set;}
		public virtual string classificazione { get; set;}
		public virtual string rischiomalattie { get; set;}
		
		/// <summary>
		/// True only when codice is non-empty and pr is nonzero, so a negative pr passes and a null
		/// codice fails. Example: codice "A1" with pr 0 gives false, and base_Salva then returns
		/// false without running any SQL.
		/// </summary>
		protected bool base_IsValid()
		{
			if (string.IsNullOrEmpty( Convert.ToString(codice)) || pr == 0) 
				return false;
				
			return true;
		}
	} 

}
