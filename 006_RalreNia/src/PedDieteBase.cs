/*
 * Reads, deletes and saves rows of the PedDiete table, where a row is found by the pair Nome and
 * CodMed rather than by a single id. base_Salva checks IsValid, asks base_getItem whether that
 * pair exists, and then calls inserisci or modifica. Both writes stamp TIME_UPDATE and TIME_SINC
 * with GETDATE() and set USER_UPDATE from Global.CodiceMedicoLogin. drToDataField maps each
 * fetched row to a dati_PedDiete holding only Nome, Testo and CodMed.
 */
using System;using System.Collections.Generic;using System.Linq;using System.Text;
using System.Data;
using System.Data.SqlClient;

    public abstract class PedDieteBase
    {
        #region elimina

        /// <summary>
        /// Both parts of the key must match, so a row with the same Nome under another CodMed is
        /// left in place.
        /// </summary>
        protected bool base_elimina(string nome, string codmed)
        {
            SqlCommand cmd = new SqlCommand(
                @"delete from [PedDiete] 
				WHERE [Nome] = @Nome AND [CodMed] = @CodMed");
            cmd.Parameters.Add("Nome", SqlDbType.VarChar, 255);
            cmd.Parameters.Add("CodMed", SqlDbType.VarChar, 6);
            cmd.Parameters["Nome"].Value = nome;
            cmd.Parameters["CodMed"].Value = codmed;

            return database.Execute(ref cmd) != 0;
        }
        #endregion

        #region  getItem

        /// <summary>
        /// Returns null when the Nome and CodMed pair is not stored; base_Salva uses that null to
        /// choose the insert path.
        /// </summary>
        protected dati_PedDiete base_getItem(string nome, string codmed)
        {
            SqlCommand cmd = new SqlCommand(
                @"select * from [PedDiete] 
				WHERE [Nome] = @Nome AND [CodMed] = @CodMed");
            cmd.Parameters.Add("Nome", SqlDbType.VarChar, 255);
            cmd.Parameters.Add("CodMed", SqlDbType.VarChar, 6);
            cmd.Parameters["Nome"].Value = nome;
            cmd.Parameters["CodMed"].Value = codmed;
            DataTable dt = database.getDataTableFromCmd(ref cmd);

            dati_PedDiete item = null;
            if (dt.Rows.Count > 0)
            {
                item = drToDataField(dt.Rows[0]);
            }

            return item;
        }
        /// <summary>
        /// No filter is applied, so the list holds rows for every CodMed, each mapped by
        /// drToDataField.
        /// </summary>
        protected List<dati_PedDiete> base_getList()
        {
            SqlCommand cmd = new SqlCommand(
                @"select * from [PedDiete] 
				WHERE 1=1 ");
            DataTable dt = database.getDataTableFromCmd(ref cmd);

            List<dati_PedDiete> listaDef = new List<dati_PedDiete>();
            foreach (DataRow dr in dt.Rows)
            {
                listaDef.Add(drToDataField(dr));
            }

            return listaDef;
        }
        #endregion

        #region salva

		bool inserisci(dati_PedDiete item)
		{
			SqlCommand cmd = new SqlCommand(
				@"insert into [PedDiete] ([Nome], [Testo], [CodMed], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Nome, @Testo, @CodMed, GETDATE(), @USER_UPDATE, GETDATE())");
            cmd.Parameters.Add("Nome", SqlDbType.VarChar, 255);
            // Testo is declared with size int.MaxValue, so it is not bound to the 255-character
            // size used for Nome.
            cmd.Parameters.Add("Testo", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("CodMed", SqlDbType.VarChar, 6);
            cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
            
            // As in modifica, values pass through database.CheckNull.
            cmd.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
            cmd.Parameters["Testo"].Value = database.CheckNull(item.testo, "-1232356");
            cmd.Parameters["CodMed"].Value = database.CheckNull(item.codmed, "-1232356");
            cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

			return database.Execute(ref cmd) != 0;
		}

        /// <summary>
        /// Only Testo and the audit columns change. Nome and CodMed are the match key, so saving an
        /// item with a changed Nome inserts a new row and leaves the old one.
        /// </summary>
        bool modifica(dati_PedDiete item)
        {
			SqlCommand cmd = new SqlCommand(
				@"update [PedDiete] SET 
				[Testo] = @Testo, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Nome] = @Nome AND [CodMed] = @CodMed");
            cmd.Parameters.Add("Nome", SqlDbType.VarChar, 255);
            cmd.Parameters.Add("Testo", SqlDbType.VarChar, int.MaxValue);
            cmd.Parameters.Add("CodMed", SqlDbType.VarChar, 6);
            cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

            cmd.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
            cmd.Parameters["Testo"].Value = database.CheckNull(item.testo, "-1232356");
            cmd.Parameters["CodMed"].Value = database.CheckNull(item.codmed, "-1232356");
            cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

			return database.Execute(ref cmd) != 0;
		}

        /// <summary>
        /// Each column goes through ToString(), so a NULL Testo comes back as an empty string
        /// rather than null. Audit columns are not read.
        /// </summary>
        dati_PedDiete drToDataField(DataRow dr)
        {
            return new dati_PedDiete
            {
                nome = dr["Nome"].ToString(),
                testo = dr["Testo"].ToString(),
                codmed = dr["CodMed"].ToString()
            };
        }
        #endregion
        protected bool base_Salva(dati_PedDiete item)
        {
            if (!item.IsValid())
            {
                return false;
            }

            // Example: Nome "A" with CodMed "X" already stored leads to modifica, while "A" with
            // "Y" is a new pair and leads to inserisci.
            if (base_getItem(item.nome, item.codmed) == null)
            {
                return inserisci(item);
            }
            else
            {
                return modifica(item);
            }
        }
    }
