/*
 * Maps the PedVisite table to dati_PedVisite objects, with each row identified by its UID alone,
 * while Codice serves only as a filter for lists. base_getItem and base_getList read through
 * database.getDataTableFromCmd and convert rows with drToDataField. base_Salva checks IsValid,
 * then uses base_getItem on the uid to choose between inserisci and modifica. Both writers take
 * USER_UPDATE from Global.CodiceMedicoLogin and set TIME_UPDATE and TIME_SINC with GETDATE().
 * base_elimina and the writers report success as a non-zero result from database.Execute.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Linq;

/// <summary>
/// Abstract, with no public members, so callers use these queries through a derived class.
/// </summary>
public abstract class PedVisiteBase
{
	/// <summary>
	/// Deletes by UID only, whatever the Codice; the result is true only when Execute returns
	/// non-zero.
	/// </summary>
	protected bool base_elimina(Guid uid)
	{
	    SqlCommand cmd = new SqlCommand(@"delete from [PedVisite] 
				WHERE [UID] = @UID");
	    // Size 16 is the byte length of a Guid.
	    cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
	    cmd.Parameters["UID"].Value = uid;

	    return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Returns the row with this UID as an object, or null when none exists; base_Salva uses that
	/// null to decide on an insert.
	/// </summary>
	protected dati_PedVisite base_getItem(Guid uid)
	{
	    SqlCommand cmd = new SqlCommand(@"select * from [PedVisite] 
				WHERE [UID] = @UID");
	    cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
	    cmd.Parameters["UID"].Value = uid;
	    DataTable dt = database.getDataTableFromCmd(ref cmd);
	    dati_PedVisite ret = null;

	    if (dt.Rows.Count > 0)
	    {
		    ret = drToDataField(dt.Rows[0]);
	    }

	    return ret;
	}

	/// <summary>
	/// WHERE 1=1 lets the optional filter be appended with AND. A codice of null, empty or "-1"
	/// adds no filter, so every visit in the table is returned; an empty result gives an empty
	/// list.
	/// </summary>
	protected List<dati_PedVisite> base_getList(string codice)
	{
	    SqlCommand cmd = new SqlCommand(@"select * from [PedVisite] 
				WHERE 1=1 ");
	    if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
	    {
	        // This is an exact match on Codice, so "12" does not pick up visits for "312". With no
	        // ORDER BY, rows come back in whatever order the server returns them.
	        cmd.CommandText += " AND [PedVisite].Codice = @codice";
	        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
	        cmd.Parameters["codice"].Value = codice;
	    }
	    DataTable dt = database.getDataTableFromCmd(ref cmd);
	    List<dati_PedVisite> ret = new List<dati_PedVisite>();

	    foreach (DataRow dr in dt.Rows)
	    {
		    ret.Add(drToDataField(dr));
	    }
	    return ret;
	}

	/// <summary>
	/// Inserts a row using the uid already set on the item, since nothing here generates a UID.
	/// Every column except TIME_UPDATE and TIME_SINC has a parameter, and those two take GETDATE().
	/// </summary>
	private bool inserisci(dati_PedVisite item)
	{
	    SqlCommand cmd = new SqlCommand(@"insert into [PedVisite] ([UID], [Codice], [Data], [Eta], [Sintomi], [Diagnosi], [Terapia], [Peso], [Altezza], [CircCranica], [BMI], [TIME_UPDATE], [USER_UPDATE], [Anamnesi], [Obiettivo], [Conclusioni], [TipoVisita], [DiagnosiDue], [DiagnosiTre], [Ora], [TIME_SINC])
				  VALUES (@UID, @Codice, @Data, @Eta, @Sintomi, @Diagnosi, @Terapia, @Peso, @Altezza, @CircCranica, @BMI, GETDATE(), @USER_UPDATE, @Anamnesi, @Obiettivo, @Conclusioni, @TipoVisita, @DiagnosiDue, @DiagnosiTre, @Ora, GETDATE())");
	    cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
	    cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
	    cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
	    cmd.Parameters.Add("Eta", SqlDbType.VarChar, 15);
	    cmd.Parameters.Add("Sintomi", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("Diagnosi", SqlDbType.VarChar, 255);
	    cmd.Parameters.Add("Terapia", SqlDbType.VarChar, int.MaxValue);
	    // Peso, Altezza, CircCranica and BMI are sent as 8-byte Float, matching the double
	    // properties they come from.
	    cmd.Parameters.Add("Peso", SqlDbType.Float, 8);
	    cmd.Parameters.Add("Altezza", SqlDbType.Float, 8);
	    cmd.Parameters.Add("CircCranica", SqlDbType.Float, 8);
	    cmd.Parameters.Add("BMI", SqlDbType.Float, 8);
	    cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
	    cmd.Parameters.Add("Anamnesi", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("Obiettivo", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("Conclusioni", SqlDbType.VarChar, int.MaxValue);
	    // By its declared size, TipoVisita holds a single character; Ora is declared at 10
	    // characters and Eta at 15.
	    cmd.Parameters.Add("TipoVisita", SqlDbType.VarChar, 1);
	    cmd.Parameters.Add("DiagnosiDue", SqlDbType.VarChar, 255);
	    cmd.Parameters.Add("DiagnosiTre", SqlDbType.VarChar, 255);
	    cmd.Parameters.Add("Ora", SqlDbType.VarChar, 10);
	    // Every value goes through database.CheckNull with the same second argument, the Guid,
	    // double and DateTime fields included.
	    cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
	    cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
	    cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
	    cmd.Parameters["Eta"].Value = database.CheckNull(item.eta, "-1232356");
	    cmd.Parameters["Sintomi"].Value = database.CheckNull(item.sintomi, "-1232356");
	    cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
	    cmd.Parameters["Terapia"].Value = database.CheckNull(item.terapia, "-1232356");
	    cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
	    cmd.Parameters["Altezza"].Value = database.CheckNull(item.altezza, "-1232356");
	    cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
	    cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
	    // USER_UPDATE is not read from the item; it is always Global.CodiceMedicoLogin.
	    cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
	    cmd.Parameters["Anamnesi"].Value = database.CheckNull(item.anamnesi, "-1232356");
	    cmd.Parameters["Obiettivo"].Value = database.CheckNull(item.obiettivo, "-1232356");
	    cmd.Parameters["Conclusioni"].Value = database.CheckNull(item.conclusioni, "-1232356");
	    cmd.Parameters["TipoVisita"].Value = database.CheckNull(item.tipovisita, "-1232356");
	    cmd.Parameters["DiagnosiDue"].Value = database.CheckNull(item.diagnosidue, "-1232356");
	    cmd.Parameters["DiagnosiTre"].Value = database.CheckNull(item.diagnositre, "-1232356");
	    cmd.Parameters["Ora"].Value = database.CheckNull(item.ora, "-1232356");

	    return (database.Execute(ref cmd) != 0);
	}

    /// <summary>
    /// Rewrites every column of the row with this UID, Codice included, so a visit can be moved to
    /// another codice; only UID stays fixed.
    /// </summary>
    private bool modifica(dati_PedVisite item)
	{
	    // TIME_UPDATE and TIME_SINC are reset to server time on each update.
	    SqlCommand cmd = new SqlCommand(@"update [PedVisite] SET 
				[Codice] = @Codice, [Data] = @Data, [Eta] = @Eta, [Sintomi] = @Sintomi, [Diagnosi] = @Diagnosi, [Terapia] = @Terapia, [Peso] = @Peso, [Altezza] = @Altezza, [CircCranica] = @CircCranica, [BMI] = @BMI, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Anamnesi] = @Anamnesi, [Obiettivo] = @Obiettivo, [Conclusioni] = @Conclusioni, [TipoVisita] = @TipoVisita, [DiagnosiDue] = @DiagnosiDue, [DiagnosiTre] = @DiagnosiTre, [Ora] = @Ora, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
	    cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
	    cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
	    cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
	    cmd.Parameters.Add("Eta", SqlDbType.VarChar, 15);
	    cmd.Parameters.Add("Sintomi", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("Diagnosi", SqlDbType.VarChar, 255);
	    cmd.Parameters.Add("Terapia", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("Peso", SqlDbType.Float, 8);
	    cmd.Parameters.Add("Altezza", SqlDbType.Float, 8);
	    cmd.Parameters.Add("CircCranica", SqlDbType.Float, 8);
	    cmd.Parameters.Add("BMI", SqlDbType.Float, 8);
	    cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
	    cmd.Parameters.Add("Anamnesi", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("Obiettivo", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("Conclusioni", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("TipoVisita", SqlDbType.VarChar, 1);
	    cmd.Parameters.Add("DiagnosiDue", SqlDbType.VarChar, 255);
	    cmd.Parameters.Add("DiagnosiTre", SqlDbType.VarChar, 255);
	    cmd.Parameters.Add("Ora", SqlDbType.VarChar, 10);
	    // As in inserisci, values go through CheckNull.
	    cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
	    cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
	    cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
	    cmd.Parameters["Eta"].Value = database.CheckNull(item.eta, "-1232356");
	    cmd.Parameters["Sintomi"].Value = database.CheckNull(item.sintomi, "-1232356");
	    cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
	    cmd.Parameters["Terapia"].Value = database.CheckNull(item.terapia, "-1232356");
	    cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
	    cmd.Parameters["Altezza"].Value = database.CheckNull(item.altezza, "-1232356");
	    cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
	    cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
	    cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
	    cmd.Parameters["Anamnesi"].Value = database.CheckNull(item.anamnesi, "-1232356");
	    cmd.Parameters["Obiettivo"].Value = database.CheckNull(item.obiettivo, "-1232356");
	    cmd.Parameters["Conclusioni"].Value = database.CheckNull(item.conclusioni, "-1232356");
	    cmd.Parameters["TipoVisita"].Value = database.CheckNull(item.tipovisita, "-1232356");
	    cmd.Parameters["DiagnosiDue"].Value = database.CheckNull(item.diagnosidue, "-1232356");
	    cmd.Parameters["DiagnosiTre"].Value = database.CheckNull(item.diagnositre, "-1232356");
	    cmd.Parameters["Ora"].Value = database.CheckNull(item.ora, "-1232356");

	    return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Builds an object from one row by column name. UID is turned into a Guid by parsing its
	/// string form. Data and the four measurements are read only when they are not DBNull and
	/// otherwise keep the new object's starting value. Text columns use ToString, so a NULL becomes
	/// an empty string.
	/// </summary>
	private dati_PedVisite drToDataField(DataRow dr)
	{
	    dati_PedVisite item = new dati_PedVisite();
	    if (dr["UID"] != DBNull.Value)
	    {
	       item.uid = Guid.Parse(dr["UID"].ToString());
	    }
	    item.codice = dr["Codice"].ToString();
	    if (dr["Data"] != DBNull.Value)
	    {
	       item.data = Convert.ToDateTime(dr["Data"]);
	    }
	    item.eta = dr["Eta"].ToString();
	    item.sintomi = dr["Sintomi"].ToString();
	    item.diagnosi = dr["Diagnosi"].ToString();
	    item.terapia = dr["Terapia"].ToString();
	    if (dr["Peso"] != DBNull.Value)
	    {
	       item.peso = Convert.ToDouble(dr["Peso"]);
	    }
	    if (dr["Altezza"] != DBNull.Value)
	    {
	       item.altezza = Convert.ToDouble(dr["Altezza"]);
	    }
	    if (dr["CircCranica"] != DBNull.Value)
	    {
	       item.circcranica = Convert.ToDouble(dr["CircCranica"]);
	    }
	    if (dr["BMI"] != DBNull.Value)
	    {
	       item.bmi = Convert.ToDouble(dr["BMI"]);
	    }
	    item.anamnesi = dr["Anamnesi"].ToString();
	    item.obiettivo = dr["Obiettivo"].ToString();
	    item.conclusioni = dr["Conclusioni"].ToString();
	    item.tipovisita = dr["TipoVisita"].ToString();
	    item.diagnosidue = dr["DiagnosiDue"].ToString();
	    item.diagnositre = dr["DiagnosiTre"].ToString();
	    item.ora = dr["Ora"].ToString();

	    return item;
	}

	/// <summary>
	/// An invalid item returns false before any query runs. Otherwise the row is looked up by uid
	/// alone: no match calls inserisci and a match calls modifica. So two items with the same
	/// codice but different uids are saved as two separate visits.
	/// </summary>
	protected bool base_Salva(dati_PedVisite item)
	{
		if (!item.IsValid())
		{
		    return false;
		}
		if (base_getItem(item.uid)  == null)
		{
		    return inserisci(item);
		}

		return modifica(item);
	}
}
