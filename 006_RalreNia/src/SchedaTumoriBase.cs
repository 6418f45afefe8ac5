/*
 * Reads and writes rows of the SchedaTumori table for subclasses. Each row is keyed by the triple
 * RevAnno, Codice and IDPat. Reads pass every selected DataRow through drToDataField to build
 * dati_SchedaTumori objects. base_Salva validates an item, then calls base_getItem with its key to
 * choose between inserisci for a new key and modifica for an existing one. All statements run
 * through database.Execute or database.getDataTableFromCmd with typed parameters, and the write
 * methods return true when Execute's result is nonzero.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Every member is protected or private, so callers reach these operations only through a derived
/// class.
/// </summary>
public abstract class SchedaTumoriBase
{ 

	/// <summary>
	/// Deletes the row matching all three key parts; if any part differs, nothing is deleted and
	/// the method returns false, since Execute then reports zero.
	/// </summary>
	protected bool base_elimina(string revanno, string codice, string idpat)
	{
		System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(@"delete from [SchedaTumori] 
				WHERE [RevAnno] = @RevAnno AND [Codice] = @Codice AND [IDPat] = @IDPat");
		// The sizes 6, 16 and 12 for the key parameters are repeated in base_getItem, inserisci
		// and modifica, so a change to a key column's width has to be made in all four places.
		cmd.Parameters.Add("RevAnno", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		cmd.Parameters.Add("IDPat", System.Data.SqlDbType.VarChar, 12);
		cmd.Parameters["RevAnno"].Value = revanno;
		cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["IDPat"].Value = idpat;
		
		// The bool is only as reliable as what database.Execute returns; callers treat false as
		// "no row removed".
		return database.Execute(ref cmd) != 0;
	}


	/// <summary>
	/// Looks up one record by its full key and returns null when no row matches.
	/// </summary>
	protected dati_SchedaTumori base_getItem(string revanno, string codice, string idpat)
	{
		System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(@"select * from [SchedaTumori] 
				WHERE [RevAnno] = @RevAnno AND [Codice] = @Codice AND [IDPat] = @IDPat");
		cmd.Parameters.Add("RevAnno", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		cmd.Parameters.Add("IDPat", System.Data.SqlDbType.VarChar, 12);
		cmd.Parameters["RevAnno"].Value = revanno;
		cmd.Parameters["Codice"].Value = codice;
		cmd.Parameters["IDPat"].Value = idpat;
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_SchedaTumori item = null;
		// If more than one row shared the key, only the first would be converted and the rest
		// ignored.
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}


	/// <summary>
	/// Returns every record when codice is null, empty or "-1", otherwise only rows whose Codice
	/// equals it; when nothing matches, the result is an empty list, not null.
	/// </summary>
	protected List<dati_SchedaTumori> base_getList(string codice)
	{
		// WHERE 1=1 lets the optional filter be appended with AND without checking whether a WHERE
		// clause already exists.
		System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(@"select * from [SchedaTumori] 
				WHERE 1=1 ");
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			// This is an exact match: "12" matches neither "A123" nor "0912".
			cmd.CommandText += " AND [SchedaTumori].Codice = @codice";
			cmd.Parameters.Add("codice", System.Data.SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}
		// The whole result is loaded into a DataTable before conversion, so a call with no filter
		// reads the entire table into memory.
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_SchedaTumori> list = new List<dati_SchedaTumori>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
		return list;
	}


	/// <summary>
	/// Saves an item as an upsert on its key, and an item failing IsValid is rejected with false
	/// before any database call. Example: a new item with revanno, codice and idpat set finds no
	/// row in base_getItem and goes to inserisci; saving the same item again finds that row and
	/// goes to modifica.
	/// </summary>
	protected bool base_Salva(dati_SchedaTumori item)
	{
		if (!item.IsValid())
			return false;

		
		// The existence check is a separate select on the same key, so each save costs two
		// database round trips.
		if (base_getItem(item.revanno, item.codice, item.idpat) == null)
		{
		return inserisci(item);
		}
		else
		{
		return modifica(item);
		}

   }

	/// <summary>
	/// Inserts a full row. TIME_UPDATE and TIME_SINC come from the server clock through GETDATE(),
	/// and USER_UPDATE from Global.CodiceMedicoLogin, so none of the three can be set from the
	/// item.
	/// </summary>
	private bool inserisci(dati_SchedaTumori item)
	{
		System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(@"insert into [SchedaTumori] ([RevAnno], [Codice], [DataComp], [DataDiagnosi], [IDPat], [SedeNeoplasia], [TipoTumore], [AttivitaLavorativa], [SedeMetastasi], [Fumo], [Familiaritaneoplastica], [Ricovero], [TrattamentoIniziale], [TrattamentoChemioterapico], [TrattamentoRadioterapico], [Stadiazione], [GradoDiffTumore], [TipoScala], [Grado], [Markers], [TIME_UPDATE], [USER_UPDATE], [Zona], [TIME_SINC])
				  VALUES (@RevAnno, @Codice, @DataComp, @DataDiagnosi, @IDPat, @SedeNeoplasia, @TipoTumore, @AttivitaLavorativa, @SedeMetastasi, @Fumo, @Familiaritaneoplastica, @Ricovero, @TrattamentoIniziale, @TrattamentoChemioterapico, @TrattamentoRadioterapico, @Stadiazione, @GradoDiffTumore, @TipoScala, @Grado, @Markers, GETDATE(), @USER_UPDATE, @Zona, GETDATE())");
		cmd.Parameters.Add("RevAnno", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		// The two date parameters are typed DateTime, so a value bound here must be convertible to
		// a SQL datetime when the command runs.
		cmd.Parameters.Add("DataComp", System.Data.SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataDiagnosi", System.Data.SqlDbType.DateTime, 16);
		cmd.Parameters.Add("IDPat", System.Data.SqlDbType.VarChar, 12);
		cmd.Parameters.Add("SedeNeoplasia", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("TipoTumore", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("AttivitaLavorativa", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("SedeMetastasi", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("Fumo", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("Familiaritaneoplastica", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("Ricovero", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("TrattamentoIniziale", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("TrattamentoChemioterapico", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("TrattamentoRadioterapico", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("Stadiazione", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("GradoDiffTumore", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("TipoScala", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("Grado", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("Markers", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Zona", System.Data.SqlDbType.VarChar, 10);
		// Every item value is passed to database.CheckNull with the same second argument before
		// binding, so what CheckNull returns is what the insert stores for each column.
		cmd.Parameters["RevAnno"].Value = database.CheckNull(item.revanno, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters["DataDiagnosi"].Value = database.CheckNull(item.datadiagnosi, "-1232356");
		cmd.Parameters["IDPat"].Value = database.CheckNull(item.idpat, "-1232356");
		cmd.Parameters["SedeNeoplasia"].Value = database.CheckNull(item.sedeneoplasia, "-1232356");
		cmd.Parameters["TipoTumore"].Value = database.CheckNull(item.tipotumore, "-1232356");
		cmd.Parameters["AttivitaLavorativa"].Value = database.CheckNull(item.attivitalavorativa, "-1232356");
		cmd.Parameters["SedeMetastasi"].Value = database.CheckNull(item.sedemetastasi, "-1232356");
		cmd.Parameters["Fumo"].Value = database.CheckNull(item.fumo, "-1232356");
		cmd.Parameters["Familiaritaneoplastica"].Value = database.CheckNull(item.familiaritaneoplastica, "-1232356");
		cmd.Parameters["Ricovero"].Value = database.CheckNull(item.ricovero, "-1232356");
		cmd.Parameters["TrattamentoIniziale"].Value = database.CheckNull(item.trattamentoiniziale, "-1232356");
		cmd.Parameters["TrattamentoChemioterapico"].Value = database.CheckNull(item.trattamentochemioterapico, "-1232356");
		cmd.Parameters["TrattamentoRadioterapico"].Value = database.CheckNull(item.trattamentoradioterapico, "-1232356");
		cmd.Parameters["Stadiazione"].Value = database.CheckNull(item.stadiazione, "-1232356");
		cmd.Parameters["GradoDiffTumore"].Value = database.CheckNull(item.gradodifftumore, "-1232356");
		cmd.Parameters["TipoScala"].Value = database.CheckNull(item.tiposcala, "-1232356");
		cmd.Parameters["Grado"].Value = database.CheckNull(item.grado, "-1232356");
		cmd.Parameters["Markers"].Value = database.CheckNull(item.markers, "-1232356");
		// USER_UPDATE is the only bound value not taken from the item; it records the login code
		// current when the save runs.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["Zona"].Value = database.CheckNull(item.zona, "-1232356");
		return database.Execute(ref cmd) != 0;
	}



	/// <summary>
	/// Updates the row matching the item's key. The key columns appear only in the WHERE clause, so
	/// this cannot move a record to a new key; changing revanno, codice or idpat takes base_elimina
	/// on the old key followed by a new save. TIME_UPDATE and TIME_SINC are reset to GETDATE() on
	/// every update.
	/// </summary>
	private bool modifica(dati_SchedaTumori item)
	{
		System.Data.SqlClient.SqlCommand cmd = new System.Data.SqlClient.SqlCommand(@"update [SchedaTumori] SET 
				[DataComp] = @DataComp, [DataDiagnosi] = @DataDiagnosi, [SedeNeoplasia] = @SedeNeoplasia, [TipoTumore] = @TipoTumore, [AttivitaLavorativa] = @AttivitaLavorativa, [SedeMetastasi] = @SedeMetastasi, [Fumo] = @Fumo, [Familiaritaneoplastica] = @Familiaritaneoplastica, [Ricovero] = @Ricovero, [TrattamentoIniziale] = @TrattamentoIniziale, [TrattamentoChemioterapico] = @TrattamentoChemioterapico, [TrattamentoRadioterapico] = @TrattamentoRadioterapico, [Stadiazione] = @Stadiazione, [GradoDiffTumore] = @GradoDiffTumore, [TipoScala] = @TipoScala, [Grado] = @Grado, [Markers] = @Markers, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Zona] = @Zona, TIME_SINC = GETDATE()
				WHERE [RevAnno] = @RevAnno AND [Codice] = @Codice AND [IDPat] = @IDPat");
		cmd.Parameters.Add("RevAnno", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		cmd.Parameters.Add("DataComp", System.Data.SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataDiagnosi", System.Data.SqlDbType.DateTime, 16);
		cmd.Parameters.Add("IDPat", System.Data.SqlDbType.VarChar, 12);
		cmd.Parameters.Add("SedeNeoplasia", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("TipoTumore", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("AttivitaLavorativa", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("SedeMetastasi", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("Fumo", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("Familiaritaneoplastica", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("Ricovero", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("TrattamentoIniziale", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("TrattamentoChemioterapico", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("TrattamentoRadioterapico", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("Stadiazione", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("GradoDiffTumore", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("TipoScala", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("Grado", System.Data.SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("Markers", System.Data.SqlDbType.Variant, 1);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Zona", System.Data.SqlDbType.VarChar, 10);
		// Unlike inserisci, only the two dates go through database.CheckNull here; the other item
		// values are bound as they are.
		cmd.Parameters["RevAnno"].Value = item.revanno;
		cmd.Parameters["Codice"].Value = item.codice;
		cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters["DataDiagnosi"].Value = database.CheckNull(item.datadiagnosi, "-1232356");
		cmd.Parameters["IDPat"].Value = item.idpat;
		cmd.Parameters["SedeNeoplasia"].Value = item.sedeneoplasia;
		cmd.Parameters["TipoTumore"].Value = item.tipotumore;
		cmd.Parameters["AttivitaLavorativa"].Value = item.attivitalavorativa;
		cmd.Parameters["SedeMetastasi"].Value = item.sedemetastasi;
		cmd.Parameters["Fumo"].Value = item.fumo;
		cmd.Parameters["Familiaritaneoplastica"].Value = item.familiaritaneoplastica;
		cmd.Parameters["Ricovero"].Value = item.ricovero;
		cmd.Parameters["TrattamentoIniziale"].Value = item.trattamentoiniziale;
		cmd.Parameters["TrattamentoChemioterapico"].Value = item.trattamentochemioterapico;
		cmd.Parameters["TrattamentoRadioterapico"].Value = item.trattamentoradioterapico;
		cmd.Parameters["Stadiazione"].Value = item.stadiazione;
		cmd.Parameters["GradoDiffTumore"].Value = item.gradodifftumore;
		cmd.Parameters["TipoScala"].Value = item.tiposcala;
		cmd.Parameters["Grado"].Value = item.grado;
		cmd.Parameters["Markers"].Value = item.markers;
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["Zona"].Value = item.zona;
		// Returns false when Execute reports zero, for instance when the row was deleted after
		// base_getItem found it.
		return database.Execute(ref cmd) != 0;
	}


	/// <summary>
	/// Builds an item from one row by column name, so any select feeding it must return every
	/// column read here, or the indexer throws.
	/// </summary>
	private dati_SchedaTumori drToDataField(DataRow dr)
	{
		dati_SchedaTumori item = new dati_SchedaTumori();
		// String columns are read with ToString, so a DBNull comes back as an empty string, not
		// null.
		item.revanno = dr["RevAnno"].ToString();
		item.codice = dr["Codice"].ToString();
		// A null date leaves the property at its default, DateTime.MinValue, because the item was
		// just created.
		if (dr["DataComp"] != DBNull.Value)
		{
			item.datacomp = Convert.ToDateTime(dr["DataComp"]);
		}
		if (dr["DataDiagnosi"] != DBNull.Value)
		{
			item.datadiagnosi = Convert.ToDateTime(dr["DataDiagnosi"]);
		}
		item.idpat = dr["IDPat"].ToString();
		item.sedeneoplasia = dr["SedeNeoplasia"].ToString();
		item.tipotumore = dr["TipoTumore"].ToString();
		item.attivitalavorativa = dr["AttivitaLavorativa"].ToString();
		item.sedemetastasi = dr["SedeMetastasi"].ToString();
		// Byte columns use Convert.ToByte, which throws OverflowException for a value outside 0 to
		// 255. A null column leaves the property at 0, so null and a stored 0 read back the same.
		if (dr["Fumo"] != DBNull.Value)
		{
			item.fumo = Convert.ToByte(dr["Fumo"]);
		}
		if (dr["Familiaritaneoplastica"] != DBNull.Value)
		{
			item.familiaritaneoplastica = Convert.ToByte(dr["Familiaritaneoplastica"]);
		}
		if (dr["Ricovero"] != DBNull.Value)
		{
			item.ricovero = Convert.ToByte(dr["Ricovero"]);
		}
		if (dr["TrattamentoIniziale"] != DBNull.Value)
		{
			item.trattamentoiniziale = Convert.ToByte(dr["TrattamentoIniziale"]);
		}
		if (dr["TrattamentoChemioterapico"] != DBNull.Value)
		{
			item.trattamentochemioterapico = Convert.ToByte(dr["TrattamentoChemioterapico"]);
		}
		if (dr["TrattamentoRadioterapico"] != DBNull.Value)
		{
			item.trattamentoradioterapico = Convert.ToByte(dr["TrattamentoRadioterapico"]);
		}
		if (dr["Stadiazione"] != DBNull.Value)
		{
			item.stadiazione = Convert.ToByte(dr["Stadiazione"]);
		}
		if (dr["GradoDiffTumore"] != DBNull.Value)
		{
			item.gradodifftumore = Convert.ToByte(dr["GradoDiffTumore"]);
		}
		// TipoScala and Grado are strings like the text columns above, unlike the byte-coded
		// fields around them.
		item.tiposcala = dr["TipoScala"].ToString();
		item.grado = dr["Grado"].ToString();
		if (dr["Markers"] != DBNull.Value)
		{
			item.markers = Convert.ToByte(dr["Markers"]);
		}
		item.zona = dr["Zona"].ToString();
		return item;
	}




	}
