/*
 * Reads, deletes and saves rows of the PedCurveGrafici table through the database helper, with
 * each row found by its UID. base_Salva is the save entry point. It rejects an item whose IsValid
 * returns false, looks the UID up with base_getItem, and then calls inserisci for an unknown UID
 * or modifica for a known one. Both write paths bind the same thirteen parameters and stamp
 * TIME_UPDATE and TIME_SINC with the server's GETDATE(). They take USER_UPDATE from
 * Global.CodiceMedicoLogin rather than from the item. drToDataField turns every fetched DataRow
 * into a dati_PedCurveGrafici for both base_getItem and base_getList.
 */
using System;using System.Collections.Generic;using System.Linq;using System.Text;
using System.Data;
using System.Data.SqlClient;

    public abstract class PedCurveGraficiBase
    {
        #region elimina

        /// <summary>
        /// Deletes the row with the given UID. The result is true only when database.Execute
        /// returns a non-zero value.
        /// </summary>
        protected bool base_elimina(System.Guid uid)
        {
            SqlCommand cmd = new SqlCommand(
                @"delete from [PedCurveGrafici] 
				WHERE [UID] = @UID");
            // UniqueIdentifier with size 16 matches the sixteen bytes of a Guid; the same
            // declaration is repeated in base_getItem, inserisci and modifica.
            cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
            cmd.Parameters["UID"].Value = uid;

            return database.Execute(ref cmd) != 0;
        }
        #endregion

        #region  getItem

        /// <summary>
        /// Returns null when no row has this UID, and base_Salva relies on that null to mean "not
        /// stored yet". If several rows shared a UID, only the first would be mapped.
        /// </summary>
        protected dati_PedCurveGrafici base_getItem(System.Guid uid)
        {
            SqlCommand cmd = new SqlCommand(
                @"select * from [PedCurveGrafici] 
				WHERE [UID] = @UID");
            cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
            cmd.Parameters["UID"].Value = uid;
            DataTable dt = database.getDataTableFromCmd(ref cmd);

            dati_PedCurveGrafici item = null;
            if (dt.Rows.Count > 0)
            {
                item = drToDataField(dt.Rows[0]);
            }

            return item;
        }
        protected List<dati_PedCurveGrafici> base_getList(string codice)
        {
            // The constant WHERE 1=1 lets the optional Codice filter be appended as a plain AND
            // clause without checking whether a WHERE already exists.
            SqlCommand cmd = new SqlCommand(
                @"select * from [PedCurveGrafici] 
				WHERE 1=1 ");
            // A null, empty or "-1" codice adds no filter, so every row is returned. Any other
            // value must equal Codice, so "12" does not find "A123".
            if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
            {
                cmd.CommandText += " AND [PedCurveGrafici].Codice = @codice";
                cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
                cmd.Parameters["codice"].Value = codice;
            }
            DataTable dt = database.getDataTableFromCmd(ref cmd);

            // An empty result gives an empty list, never null, so callers can iterate without a
            // check.
            List<dati_PedCurveGrafici> listaDef = new List<dati_PedCurveGrafici>();
            foreach (DataRow dr in dt.Rows)
            {
                listaDef.Add(drToDataField(dr));
            }

            return listaDef;
        }
        #endregion

        #region salva

		/// <summary>
		/// Called by base_Salva only after base_getItem found no row with this UID. The item's uid
		/// is written as given, so the caller decides the key.
		/// </summary>
		bool inserisci(dati_PedCurveGrafici item)
		{
			// Both TIME_UPDATE and TIME_SINC come from GETDATE() inside the statement, so they use
			// the database server's clock and get the same value within one insert.
			SqlCommand cmd = new SqlCommand(
				@"insert into [PedCurveGrafici] ([UID], [Codice], [Data], [Lunghezza], [Peso], [Cranica], [TIME_UPDATE], [USER_UPDATE], [BMI], [Addome], [Tronco], [Gamba], [Torace], [Pelvi], [TIME_SINC])
				  VALUES (@UID, @Codice, @Data, @Lunghezza, @Peso, @Cranica, GETDATE(), @USER_UPDATE, @BMI, @Addome, @Tronco, @Gamba, @Torace, @Pelvi, GETDATE())");
            cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
            cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
            cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
            cmd.Parameters.Add("Lunghezza", SqlDbType.Float, 8);
            cmd.Parameters.Add("Peso", SqlDbType.Float, 8);
            cmd.Parameters.Add("Cranica", SqlDbType.Float, 8);
            cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
            cmd.Parameters.Add("BMI", SqlDbType.Float, 8);
            cmd.Parameters.Add("Addome", SqlDbType.Float, 8);
            cmd.Parameters.Add("Tronco", SqlDbType.Float, 8);
            cmd.Parameters.Add("Gamba", SqlDbType.Float, 8);
            cmd.Parameters.Add("Torace", SqlDbType.Float, 8);
            cmd.Parameters.Add("Pelvi", SqlDbType.Float, 8);
            
            // The insert path passes values through database.CheckNull, as modifica does.
            cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
            cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
            cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
            cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
            cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
            cmd.Parameters["Cranica"].Value = database.CheckNull(item.cranica, "-1232356");
            // USER_UPDATE ignores the item and always records Global.CodiceMedicoLogin, declared
            // as VarChar with size 6.
            cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
            cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
            cmd.Parameters["Addome"].Value = database.CheckNull(item.addome, "-1232356");
            cmd.Parameters["Tronco"].Value = database.CheckNull(item.tronco, "-1232356");
            cmd.Parameters["Gamba"].Value = database.CheckNull(item.gamba, "-1232356");
            cmd.Parameters["Torace"].Value = database.CheckNull(item.torace, "-1232356");
            cmd.Parameters["Pelvi"].Value = database.CheckNull(item.pelvi, "-1232356");

			return database.Execute(ref cmd) != 0;
		}

        /// <summary>
        /// Rewrites every column except UID, which is only the match key, so a row's UID cannot be
        /// changed through this path. The audit columns are refreshed as in inserisci.
        /// </summary>
        bool modifica(dati_PedCurveGrafici item)
        {
			SqlCommand cmd = new SqlCommand(
				@"update [PedCurveGrafici] SET 
				[Codice] = @Codice, [Data] = @Data, [Lunghezza] = @Lunghezza, [Peso] = @Peso, [Cranica] = @Cranica, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [BMI] = @BMI, [Addome] = @Addome, [Tronco] = @Tronco, [Gamba] = @Gamba, [Torace] = @Torace, [Pelvi] = @Pelvi, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
            // The parameter list mirrors inserisci exactly, so a new column must be added to both
            // statements, both parameter lists and drToDataField.
            cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
            cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
            cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
            cmd.Parameters.Add("Lunghezza", SqlDbType.Float, 8);
            cmd.Parameters.Add("Peso", SqlDbType.Float, 8);
            cmd.Parameters.Add("Cranica", SqlDbType.Float, 8);
            cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
            cmd.Parameters.Add("BMI", SqlDbType.Float, 8);
            cmd.Parameters.Add("Addome", SqlDbType.Float, 8);
            cmd.Parameters.Add("Tronco", SqlDbType.Float, 8);
            cmd.Parameters.Add("Gamba", SqlDbType.Float, 8);
            cmd.Parameters.Add("Torace", SqlDbType.Float, 8);
            cmd.Parameters.Add("Pelvi", SqlDbType.Float, 8);

            cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
            cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
            cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
            cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
            cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
            cmd.Parameters["Cranica"].Value = database.CheckNull(item.cranica, "-1232356");
            cmd.Parameters["USER_UPDATE"].Value =Global.CodiceMedicoLogin;
            cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
            cmd.Parameters["Addome"].Value = database.CheckNull(item.addome, "-1232356");
            cmd.Parameters["Tronco"].Value = database.CheckNull(item.tronco, "-1232356");
            cmd.Parameters["Gamba"].Value = database.CheckNull(item.gamba, "-1232356");
            cmd.Parameters["Torace"].Value = database.CheckNull(item.torace, "-1232356");
            cmd.Parameters["Pelvi"].Value = database.CheckNull(item.pelvi, "-1232356");

			return database.Execute(ref cmd) != 0;
		}

        /// <summary>
        /// Columns that are NULL are skipped, so the property keeps whatever value a new
        /// dati_PedCurveGrafici starts with. For example, a row with NULL Peso cannot be told apart
        /// from one storing that initial value.
        /// </summary>
        dati_PedCurveGrafici drToDataField(DataRow dr)
        {
			dati_PedCurveGrafici item = new dati_PedCurveGrafici();
            // UID is converted through its string form with Guid.Parse rather than cast directly.
            if (dr["UID"] != DBNull.Value) item.uid = Guid.Parse(dr["UID"].ToString());
            // Codice has no DBNull check: DBNull.ToString() yields an empty string, so a NULL
            // Codice becomes "" instead of null.
            item.codice = dr["Codice"].ToString();
            if (dr["Data"] != DBNull.Value) item.data = Convert.ToDateTime(dr["Data"]);
            if (dr["Lunghezza"] != DBNull.Value) item.lunghezza = Convert.ToDouble(dr["Lunghezza"]);
            if (dr["Peso"] != DBNull.Value) item.peso = Convert.ToDouble(dr["Peso"]);
            if (dr["Cranica"] != DBNull.Value) item.cranica = Convert.ToDouble(dr["Cranica"]);
            if (dr["BMI"] != DBNull.Value) item.bmi = Convert.ToDouble(dr["BMI"]);
            if (dr["Addome"] != DBNull.Value) item.addome = Convert.ToDouble(dr["Addome"]);
            if (dr["Tronco"] != DBNull.Value) item.tronco = Convert.ToDouble(dr["Tronco"]);
            if (dr["Gamba"] != DBNull.Value) item.gamba = Convert.ToDouble(dr["Gamba"]);
            if (dr["Torace"] != DBNull.Value) item.torace = Convert.ToDouble(dr["Torace"]);
            if (dr["Pelvi"] != DBNull.Value) item.pelvi = Convert.ToDouble(dr["Pelvi"]);

			return item;
        }
        #endregion
        /// <summary>
        /// The order is validation, then lookup, then write. An invalid item returns false before
        /// any database call, and the lookup and the write are separate commands.
        /// </summary>
        protected bool base_Salva(dati_PedCurveGrafici item)
        {
            if (!item.IsValid())
            {
                return false;
            }

            // Example: saving an item whose uid is already stored makes base_getItem return a row,
            // so modifica runs and Data, Peso and the other columns are overwritten with the
            // item's values.
            if (base_getItem(item.uid) == null)
            {
                return inserisci(item);
            }
            else
            {
                return modifica(item);
            }
        }
    }
