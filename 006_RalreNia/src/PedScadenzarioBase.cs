/*
 * Reads and writes rows of the PedScadenzario table through parameterised SqlCommands run by the
 * shared `database` helper. Reads come back as a DataTable, and drToDataField turns each row into
 * a dati_PedScadenzario, so the column names in the queries and in the mapper must stay in step.
 * base_Salva first checks the item is valid, then looks the UID up to choose between inserisci and
 * modifica. Every write stamps USER_UPDATE from Global.CodiceMedicoLogin and lets the server set
 * TIME_UPDATE and TIME_SINC with GETDATE(). Each write reports success as a non-zero result from
 * database.Execute.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Subclasses can only reach the protected base_ methods; inserisci, modifica and drToDataField are
/// private and run only through them.
/// </summary>
public abstract class PedScadenzarioBase {
	/// <summary>
	/// Returns false when Execute reports zero, for example when no row carries this UID, so a
	/// missing row is not an error.
	/// </summary>
	protected bool base_elimina(Guid uid) {
		SqlCommand tmpCmd = new SqlCommand(@"delete from [PedScadenzario] 
				WHERE [UID] = @UID");
		// The size of 16 matches the 16 bytes of a GUID, as in every other UID parameter here.
		tmpCmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		tmpCmd.Parameters["UID"].Value = uid;

		return database.Execute(ref tmpCmd) != 0;
	}

	protected dati_PedScadenzario base_getItem(Guid uid)
	{
		SqlCommand tmpCmd = new SqlCommand(@"select * from [PedScadenzario] 
				WHERE [UID] = @UID");
		tmpCmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		tmpCmd.Parameters["UID"].Value = uid;
		DataTable dt = database.getDataTableFromCmd(ref tmpCmd);
		dati_PedScadenzario item = null;

		// If no row matches, the method returns null, and base_Salva relies on that to choose
		// insert. If several rows match, only the first is mapped.
		if (dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);
		}

		return item;
	}

	protected List<dati_PedScadenzario> base_getList()
	{
		// WHERE 1=1 filters nothing, so every row in the table is returned.
		SqlCommand tmpCmd = new SqlCommand(@"select * from [PedScadenzario] 
				WHERE 1=1 ");
		DataTable dt = database.getDataTableFromCmd(ref tmpCmd);
		List<dati_PedScadenzario> list = new List<dati_PedScadenzario>();

		// An empty table gives an empty list, not null.
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}

		return list;
	}

	/// <summary>
	/// There are no parameters for TIME_UPDATE and TIME_SINC because GETDATE() fills them in the
	/// SQL. Every item field goes through database.CheckNull with the same second argument, and
	/// value types are boxed to object first.
	/// </summary>
	private bool inserisci(dati_PedScadenzario item)
	{
		SqlCommand tmpCmd = new SqlCommand(@"insert into [PedScadenzario] ([UID], [DataApertura], [DataChiusura], [Sezione], [Descrizione], [CodDescrizione], [Note], [InizioYYYY], [InizioMM], [InizioDD], [FineYYYY], [FineMM], [FineDD], [Sesso], [Frequenza], [TipoPeriodo], [TIME_UPDATE], [USER_UPDATE], [NumeroPeriodo], [Attiva], [TIME_SINC])
				  VALUES (@UID, @DataApertura, @DataChiusura, @Sezione, @Descrizione, @CodDescrizione, @Note, @InizioYYYY, @InizioMM, @InizioDD, @FineYYYY, @FineMM, @FineDD, @Sesso, @Frequenza, @TipoPeriodo, GETDATE(), @USER_UPDATE, @NumeroPeriodo, @Attiva, GETDATE())");
		tmpCmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		tmpCmd.Parameters.Add("DataApertura", System.Data.SqlDbType.DateTime,16);
		tmpCmd.Parameters.Add("DataChiusura", System.Data.SqlDbType.DateTime,16);
		tmpCmd.Parameters.Add("Sezione", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("Descrizione", System.Data.SqlDbType.VarChar,255);
		tmpCmd.Parameters.Add("CodDescrizione", System.Data.SqlDbType.VarChar,100);
		// The string sizes cap how much text is sent: 255 characters for Descrizione, 100 for
		// CodDescrizione and 6 for USER_UPDATE. Note's size is int.MaxValue.
		tmpCmd.Parameters.Add("Note", System.Data.SqlDbType.VarChar,int.MaxValue);
		tmpCmd.Parameters.Add("InizioYYYY", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("InizioMM", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("InizioDD", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("FineYYYY", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("FineMM", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("FineDD", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("Sesso", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("Frequenza", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("TipoPeriodo", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		tmpCmd.Parameters.Add("NumeroPeriodo", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("Attiva", System.Data.SqlDbType.Bit,2);
		tmpCmd.Parameters["UID"].Value = database.CheckNull((object)item.uid,"-1232356");
		tmpCmd.Parameters["DataApertura"].Value = database.CheckNull((object)item.dataapertura,"-1232356");
		tmpCmd.Parameters["DataChiusura"].Value = database.CheckNull((object)item.datachiusura,"-1232356");
		tmpCmd.Parameters["Sezione"].Value = database.CheckNull((object)item.sezione,"-1232356");
		tmpCmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione,"-1232356");
		tmpCmd.Parameters["CodDescrizione"].Value = database.CheckNull(item.coddescrizione,"-1232356");
		tmpCmd.Parameters["Note"].Value = database.CheckNull(item.note,"-1232356");
		tmpCmd.Parameters["InizioYYYY"].Value = database.CheckNull((object)item.inizioyyyy,"-1232356");
		tmpCmd.Parameters["InizioMM"].Value = database.CheckNull((object)item.iniziomm,"-1232356");
		tmpCmd.Parameters["InizioDD"].Value = database.CheckNull((object)item.iniziodd,"-1232356");
		tmpCmd.Parameters["FineYYYY"].Value = database.CheckNull((object)item.fineyyyy,"-1232356");
		tmpCmd.Parameters["FineMM"].Value = database.CheckNull((object)item.finemm,"-1232356");
		tmpCmd.Parameters["FineDD"].Value = database.CheckNull((object)item.finedd,"-1232356");
		tmpCmd.Parameters["Sesso"].Value = database.CheckNull((object)item.sesso,"-1232356");
		tmpCmd.Parameters["Frequenza"].Value = database.CheckNull((object)item.frequenza,"-1232356");
		tmpCmd.Parameters["TipoPeriodo"].Value = database.CheckNull((object)item.tipoperiodo,"-1232356");
		// The editing user comes from the global login value, not from the item, so whatever user
		// the caller set on the item is ignored.
		tmpCmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		tmpCmd.Parameters["NumeroPeriodo"].Value = database.CheckNull((object)item.numeroperiodo,"-1232356");
		tmpCmd.Parameters["Attiva"].Value = database.CheckNull((object)item.attiva,"-1232356");

		return database.Execute(ref tmpCmd) != 0;
	}

	/// <summary>
	/// Sets the same columns as inserisci except UID, which only picks the row. If no row has that
	/// UID, nothing changes and the method returns false.
	/// </summary>
	private bool modifica(dati_PedScadenzario item)
	{
		SqlCommand tmpCmd = new SqlCommand(@"update [PedScadenzario] SET 
				[DataApertura] = @DataApertura, [DataChiusura] = @DataChiusura, [Sezione] = @Sezione, [Descrizione] = @Descrizione, [CodDescrizione] = @CodDescrizione, [Note] = @Note, [InizioYYYY] = @InizioYYYY, [InizioMM] = @InizioMM, [InizioDD] = @InizioDD, [FineYYYY] = @FineYYYY, [FineMM] = @FineMM, [FineDD] = @FineDD, [Sesso] = @Sesso, [Frequenza] = @Frequenza, [TipoPeriodo] = @TipoPeriodo, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [NumeroPeriodo] = @NumeroPeriodo, [Attiva] = @Attiva, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		tmpCmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		tmpCmd.Parameters.Add("DataApertura", System.Data.SqlDbType.DateTime,16);
		tmpCmd.Parameters.Add("DataChiusura", System.Data.SqlDbType.DateTime,16);
		tmpCmd.Parameters.Add("Sezione", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("Descrizione", System.Data.SqlDbType.VarChar,255);
		tmpCmd.Parameters.Add("CodDescrizione", System.Data.SqlDbType.VarChar,100);
		tmpCmd.Parameters.Add("Note", System.Data.SqlDbType.VarChar,int.MaxValue);
		tmpCmd.Parameters.Add("InizioYYYY", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("InizioMM", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("InizioDD", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("FineYYYY", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("FineMM", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("FineDD", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("Sesso", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("Frequenza", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("TipoPeriodo", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		tmpCmd.Parameters.Add("NumeroPeriodo", System.Data.SqlDbType.Int,4);
		tmpCmd.Parameters.Add("Attiva", System.Data.SqlDbType.Bit,2);
		// These values are assigned directly, unlike the CheckNull path used for insert, except the two dates.
		tmpCmd.Parameters["UID"].Value = item.uid;
		// The two dates pass through CheckNull with the same marker argument as in inserisci.
		tmpCmd.Parameters["DataApertura"].Value = database.CheckNull(item.dataapertura, "-1232356");
		tmpCmd.Parameters["DataChiusura"].Value = database.CheckNull(item.datachiusura, "-1232356");
		tmpCmd.Parameters["Sezione"].Value = item.sezione;
		tmpCmd.Parameters["Descrizione"].Value = item.descrizione;
		tmpCmd.Parameters["CodDescrizione"].Value = item.coddescrizione;
		tmpCmd.Parameters["Note"].Value = item.note;
		tmpCmd.Parameters["InizioYYYY"].Value = item.inizioyyyy;
		tmpCmd.Parameters["InizioMM"].Value = item.iniziomm;
		tmpCmd.Parameters["InizioDD"].Value = item.iniziodd;
		tmpCmd.Parameters["FineYYYY"].Value = item.fineyyyy;
		tmpCmd.Parameters["FineMM"].Value = item.finemm;
		tmpCmd.Parameters["FineDD"].Value = item.finedd;
		tmpCmd.Parameters["Sesso"].Value = item.sesso;
		tmpCmd.Parameters["Frequenza"].Value = item.frequenza;
		tmpCmd.Parameters["TipoPeriodo"].Value = item.tipoperiodo;
		// As in inserisci, the login value overwrites the editor on every update.
		tmpCmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		tmpCmd.Parameters["NumeroPeriodo"].Value = item.numeroperiodo;
		tmpCmd.Parameters["Attiva"].Value = item.attiva;

		return database.Execute(ref tmpCmd) != 0;
	}

	/// <summary>
	/// A column that is DBNull is skipped, so its property keeps its default: Guid.Empty,
	/// DateTime.MinValue, 0 or false. The caller cannot tell a stored zero from a missing value.
	/// </summary>
	private dati_PedScadenzario drToDataField(DataRow dr) {
		dati_PedScadenzario item = new dati_PedScadenzario();

		if(dr["UID"] != System.DBNull.Value) {
			// The GUID goes through its string form and Guid.Parse instead of being cast from the
			// column value.
			item.uid = Guid.Parse(dr["UID"].ToString());
		}
			
		if(dr["DataApertura"] != System.DBNull.Value) {
			item.dataapertura = Convert.ToDateTime(dr["DataApertura"]);
		}
			
		if(dr["DataChiusura"] != System.DBNull.Value) {
			item.datachiusura = Convert.ToDateTime(dr["DataChiusura"]);
		}
			
		if(dr["Sezione"] != System.DBNull.Value) {
			item.sezione = Convert.ToInt32(dr["Sezione"]);
		}
			
		// These text columns skip the DBNull check: DBNull.ToString() returns an empty string, so
		// a NULL Descrizione, CodDescrizione or Note reads back as "" and not as null.
		item.descrizione = dr["Descrizione"].ToString();
		item.coddescrizione = dr["CodDescrizione"].ToString();
		item.note = dr["Note"].ToString();
			
		if(dr["InizioYYYY"] != System.DBNull.Value) {
			item.inizioyyyy = Convert.ToInt32(dr["InizioYYYY"]);
		}
			
		if(dr["InizioMM"] != System.DBNull.Value) {
			item.iniziomm = Convert.ToInt32(dr["InizioMM"]);
		}
			
		if(dr["InizioDD"] != System.DBNull.Value) {
			item.iniziodd = Convert.ToInt32(dr["InizioDD"]);
		}
			
		if(dr["FineYYYY"] != System.DBNull.Value) {
			item.fineyyyy = Convert.ToInt32(dr["FineYYYY"]);
		}
			
		if(dr["FineMM"] != System.DBNull.Value) {
			item.finemm = Convert.ToInt32(dr["FineMM"]);
		}
			
		if(dr["FineDD"] != System.DBNull.Value) {
			item.finedd = Convert.ToInt32(dr["FineDD"]);
		}
			
		if(dr["Sesso"] != System.DBNull.Value) {
			item.sesso = Convert.ToInt32(dr["Sesso"]);
		}
			
		if(dr["Frequenza"] != System.DBNull.Value) {
			item.frequenza = Convert.ToInt32(dr["Frequenza"]);
		}
			
		if(dr["TipoPeriodo"] != System.DBNull.Value) {
			item.tipoperiodo = Convert.ToInt32(dr["TipoPeriodo"]);
		}
			
		if(dr["NumeroPeriodo"] != System.DBNull.Value) {
			item.numeroperiodo = Convert.ToInt32(dr["NumeroPeriodo"]);
		}
			
		if(dr["Attiva"] != System.DBNull.Value) {
			item.attiva = Convert.ToBoolean(dr["Attiva"]);
		}
			
		return item;
	}

	/// <summary>
	/// Saves an item as an upsert on UID. An invalid item returns false before any database call.
	/// Otherwise an existing row is updated and a missing one inserted. For example, an item with a
	/// fresh Guid finds no row, so base_getItem returns null and inserisci runs.
	/// </summary>
	protected bool base_Salva(dati_PedScadenzario item)
	{
		if(!item.IsValid()) {
			return false;
		}
			
		// This costs an extra SELECT per save. The lookup reloads the whole row only to test
		// whether it exists.
		if(base_getItem(item.uid) == null) {
			return inserisci(item);
		} else {
			return modifica(item);
		}
	}
}
