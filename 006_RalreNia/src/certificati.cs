/*
 * Reads certificate rows from the CertINPS and CertINPSCancellati tables, updates CertINPS rows,
 * and counts a patient's CertINPS rows. The update and both readers address one row by patient
 * code and progressive number, while the count uses the patient code alone. Each method builds its
 * own parameterized SqlCommand and hands it to the static database helper, which opens a
 * connection to the doctor's catalog, runs the command and disposes it, so database.initialize
 * must have run first. The two readers copy the first matching row, column by column, into a new
 * dati_certificato.
 */
using System;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Every member is static and builds its own command, so calls share no state and the empty
/// constructor does nothing.
/// </summary>
public class certificati
    {
        public certificati()
    {
    }
        /// <summary>
        /// Stores the document URI and regional node on the CertINPS row matching the patient code
        /// and progressive. It returns true when at least one row was updated, and false when no
        /// row has that key, for example an unknown progressive.
        /// </summary>
        public static bool setDocumentURI(string codice, Int32 progressivo, String documentURI, String regionalNode )
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"UPDATE CertINPS SET DocumentURI=@uri, RegionalNode=@regnode
                            where Codice= @codice and progr=@progressivo";
            // Codice is bound as VarChar(16) and the URI and node as VarChar(255), so longer
            // strings are cut to those sizes when sent.
            dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            dbcmd.Parameters.Add("progressivo", SqlDbType.Int);
            dbcmd.Parameters.Add("uri", SqlDbType.VarChar, 255);
            dbcmd.Parameters.Add("regnode", SqlDbType.VarChar, 255);
            dbcmd.Parameters["codice"].Value = codice;
            dbcmd.Parameters["progressivo"].Value = progressivo;
            dbcmd.Parameters["uri"].Value = documentURI;
            dbcmd.Parameters["regnode"].Value = regionalNode;

            return database.Execute(ref dbcmd) != 0;

        }
        /// <summary>
        /// Loads the CertINPS row for a patient code and progressive into a new dati_certificato.
        /// When no row matches, the object comes back exactly as constructed. When several rows
        /// match, only the first one is read.
        /// </summary>
        public static dati_certificato getCertificatoPaziente(string codice, Int32 progressivo)
        {
            dati_certificato retVal = new dati_certificato();
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT *
                            from CertINPS
                            where Codice= @codice and progr=@progressivo";
            dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            dbcmd.Parameters.Add("progressivo", SqlDbType.Int);
            dbcmd.Parameters["codice"].Value = codice;
            dbcmd.Parameters["progressivo"].Value = progressivo;

            DataTable dt = database.getDataTableFromCmd(ref dbcmd);
            // A miss returns before any column is touched, so none of the conversions below can
            // throw for an unknown key.
            if (dt.Rows.Count == 0)
                return retVal;
            DataRow dr = dt.Rows[0];
            retVal.cf = dr["codice"].ToString();
            retVal.progressivo = Convert.ToInt32(dr["Progr"]);
            // UID must hold GUID text: a NULL column becomes an empty string through ToString, and
            // Guid.Parse throws FormatException on it.
            retVal.UID = Guid.Parse(dr["UID"].ToString());
            // Convert.ToDateTime throws InvalidCastException on DBNull, so the prognosis, start
            // and release dates must be set in the row. The acceptance date below is handled
            // separately.
            retVal.data_prognosi = Convert.ToDateTime(dr["dataprognosi"]);
            retVal.data_inizio = Convert.ToDateTime(dr["datainizio"]);
            retVal.data_rilascio = Convert.ToDateTime(dr["datarilascio"]);
            retVal.codice_nosologico = dr["codicenosologico"].ToString();            
            retVal.turno = Convert.ToBoolean(dr["turno"]);
            retVal.inizio = Convert.ToBoolean(dr["inizio"]);
            retVal.continuazione = Convert.ToBoolean(dr["continuazione"]);
            retVal.ricaduta = Convert.ToBoolean(dr["ricaduta"]);
            retVal.diagnosi = dr["diagnosi"].ToString();
            retVal.diagnosi_icd9dm = dr["icd9cm"].ToString();
            retVal.protocollo_SAC = dr["protocolloSAC"].ToString() ?? "";
            // A NULL acceptance date becomes new DateTime(), which equals DateTime.MinValue, so
            // callers see that value instead of an exception.
            retVal.data_accoglienza = ( dr["dataAccoglienza"] == DBNull.Value ? new DateTime() : Convert.ToDateTime(dr["dataAccoglienza"]));
            retVal.telematico = Convert.ToBoolean(dr["telematico"]);
            retVal.tipo_visita = dr["tipovisita"].ToString() ?? "";
            retVal.medico_prescrittore = dr["nominativomedpresc"].ToString();
            // These integer and boolean columns go through Convert, which also throws on DBNull,
            // so each must be filled in the stored row.
            retVal.ruolo_medico = Convert.ToInt32(dr["ruolomedico"]);
            retVal.giornata_lavorata = Convert.ToInt32(dr["giornatalavorata"]);
            retVal.trauma = Convert.ToInt32(dr["trauma"]);
            retVal.agevolazione = Convert.ToInt32(dr["agevolazione"]);
            retVal.documentURI = dr["documentURI"].ToString() ?? "";
            retVal.regionalNode = dr["RegionalNode"].ToString() ?? "";

            return retVal;
        }
    /// <summary>
    /// Reads the same column set from CertINPSCancellati by the same key, so rows of that table
    /// come back in the same dati_certificato shape as live ones. A missing row again returns the
    /// object as constructed.
    /// </summary>
    public static dati_certificato getCertificatoCancellatoPaziente(string codice, Int32 progressivo)
    {
        dati_certificato retVal = new dati_certificato();
        SqlCommand dbcmd = new SqlCommand();
        dbcmd.CommandText = @"SELECT *
                            from CertINPSCancellati
                            where Codice= @codice and progr=@progressivo";
        dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
        dbcmd.Parameters.Add("progressivo", SqlDbType.Int);
        dbcmd.Parameters["codice"].Value = codice;
        dbcmd.Parameters["progressivo"].Value = progressivo;

        DataTable dt = database.getDataTableFromCmd(ref dbcmd);
        if (dt.Rows.Count == 0)
            return retVal;
        DataRow dr = dt.Rows[0];
        retVal.cf = dr["codice"].ToString();
        retVal.progressivo = Convert.ToInt32(dr["Progr"]);
        retVal.UID = Guid.Parse(dr["UID"].ToString());
        retVal.data_prognosi = Convert.ToDateTime(dr["dataprognosi"]);
        retVal.data_inizio = Convert.ToDateTime(dr["datainizio"]);
        retVal.data_rilascio = Convert.ToDateTime(dr["datarilascio"]);
        retVal.codice_nosologico = dr["codicenosologico"].ToString();
        retVal.turno = Convert.ToBoolean(dr["turno"]);
        retVal.inizio = Convert.ToBoolean(dr["inizio"]);
        retVal.continuazione = Convert.ToBoolean(dr["continuazione"]);
        retVal.ricaduta = Convert.ToBoolean(dr["ricaduta"]);
        retVal.diagnosi = dr["diagnosi"].ToString();
        retVal.diagnosi_icd9dm = dr["icd9cm"].ToString();
        retVal.protocollo_SAC = dr["protocolloSAC"].ToString();
        retVal.data_accoglienza = Convert.ToDateTime(dr["dataAccoglienza"]);
        retVal.telematico = Convert.ToBoolean(dr["telematico"]);
        retVal.tipo_visita = dr["tipovisita"].ToString();
        retVal.medico_prescrittore = dr["nominativomedpresc"].ToString();
        retVal.ruolo_medico = Convert.ToInt32(dr["ruolomedico"]);
        retVal.giornata_lavorata = Convert.ToInt32(dr["giornatalavorata"]);
        retVal.trauma = Convert.ToInt32(dr["trauma"]);
        retVal.agevolazione = Convert.ToInt32(dr["agevolazione"]);
        retVal.documentURI = dr["documentURI"].ToString() ?? "";
        retVal.regionalNode = dr["regionalNode"].ToString() ?? "";

        return retVal;
    }


    /// <summary>
    /// Counts all CertINPS rows for one patient code, across every progressive number.
    /// </summary>
    public static Int32 getNumCertificatiPaziente(string codice)
        {
            SqlCommand dbcmd = new SqlCommand();
            dbcmd.CommandText = @"SELECT count(*)
                            from CertINPS
                            where Codice= @codice";
            dbcmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            dbcmd.Parameters["codice"].Value = codice;
            DataTable dt = database.getDataTableFromCmd(ref dbcmd);
            // COUNT(*) yields one row holding an SQL int, which matches the direct unboxing cast
            // to Int32. A patient with no certificates comes back as 0 from that row.
            if (dt.Rows.Count > 0)
                return (Int32)dt.Rows[0][0];
            else
                return 0;
          
        }
}
