/*
 * Loads, saves and deletes rows of the PedBilancioUno SQL table as dati_PedBilancioUno objects,
 * using parameterized SqlCommands run by the database helper. Reads go through base_getItem and
 * base_getList, which select every column and turn each DataRow into an object with drToDataField.
 * Writes go through base_Salva, which checks IsValid and then asks base_getItem whether the UID is
 * already stored, so it can choose between the private insert and update methods. Both write paths
 * bind the same parameter set, take USER_UPDATE from Global.CodiceMedicoLogin and stamp the time
 * columns with the server's GETDATE(). No state is kept between calls, because each method builds
 * its own command.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using Talbeza.DataFiles;

/// <summary>
/// Abstract, with protected entry points, so a derived class supplies the public surface;
/// inserisci, modifica and drToDataField are private and are reached only through base_Salva and
/// the two getters.
/// </summary>
public abstract class PedBilancioUnoBase
{
	/// <summary>
	/// Deletes by UID and turns the result of database.Execute into a bool: any nonzero result
	/// gives true and 0 gives false.
	/// </summary>
	protected bool base_elimina(System.Guid uid )
	{
		SqlCommand cmd = new SqlCommand(@"delete from [PedBilancioUno] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID",SqlDbType.UniqueIdentifier,16);
		cmd.Parameters["UID"].Value = uid;
		return database.Execute(ref cmd) != 0;
	}
	
	/// <summary>
	/// Returns the first matching row mapped through drToDataField, or null when the query gives no
	/// rows; base_Salva relies on that null to choose inserting over updating.
	/// </summary>
	protected dati_PedBilancioUno base_getItem(System.Guid uid )
	{
		var cmd = new SqlCommand(@"select * from [PedBilancioUno] 
				WHERE [UID] = @UID");
		
		cmd.Parameters.Add("UID",SqlDbType.UniqueIdentifier,16);
		cmd.Parameters["UID"].Value = uid;
		
		// dt.Rows is read without a null check, so this needs a DataTable back even when nothing
		// matches.
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_PedBilancioUno item = null;
		if(dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);
		} 
		return item;
	}
	
	/// <summary>
	/// A codice of null, "" or "-1" means no filter, and every row is returned. Otherwise the match
	/// is exact, so "12" matches neither "A12" nor "1203".
	/// </summary>
	protected List<dati_PedBilancioUno> base_getList(string codice)
	{
		// WHERE 1=1 always holds, which lets the optional codice condition be appended with AND
		// without checking whether a WHERE clause is already there.
		var cmd = new SqlCommand(@"select * from [PedBilancioUno] 
				WHERE 1=1 ");

		if(codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			// codice is bound as a parameter and must equal Codice.
			cmd.CommandText += " AND [PedBilancioUno].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}

		// With no ORDER BY, rows come in whatever order SQL Server returns them, and the list
		// keeps that order.
		DataTable dt = database.getDataTableFromCmd(ref cmd);
	
		// An empty result gives an empty list, not null.
		List<dati_PedBilancioUno> lista = new List<dati_PedBilancioUno>();
		foreach(DataRow dr in dt.Rows) {
			lista.Add(drToDataField(dr));
		}
		return lista;
	}
	/// <summary>
	/// Inserts a new row; base_Salva calls it only after base_getItem found no row for item.uid.
	/// </summary>
	private bool inserisci(dati_PedBilancioUno item)
	{
		// TIME_UPDATE and TIME_SINC take GETDATE() from the server clock rather than from item, so
		// they have no parameters.
		SqlCommand cmd = new SqlCommand(@"insert into [PedBilancioUno] ([UID], [Codice], [DataComp], [ConSpe], [ConSpeNota], [Alimentazione], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [CircCranica], [PercCircCranica], [EsamOb], [ElemRil], [Ortolani], [Retina], [SvilPsicMot], [SvilPsicMotNota], [ReazioneRum], [AutoTrasp], [PromAllSeno], [IllCalVacc], [PosSonno], [Conclusione], [ProblemiRilInt], [ProblemiRilCro], [TIME_UPDATE], [USER_UPDATE], [TestUdito], [SecondoLivello], [AllattamentoRic], [DormeSupino], [FumoCasa], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @ConSpe, @ConSpeNota, @Alimentazione, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @CircCranica, @PercCircCranica, @EsamOb, @ElemRil, @Ortolani, @Retina, @SvilPsicMot, @SvilPsicMotNota, @ReazioneRum, @AutoTrasp, @PromAllSeno, @IllCalVacc, @PosSonno, @Conclusione, @ProblemiRilInt, @ProblemiRilCro, GETDATE(), @USER_UPDATE, @TestUdito, @SecondoLivello, @AllattamentoRic, @DormeSupino, @FumoCasa, GETDATE())");

		// These declared types and sizes must agree with the table, and the same list is repeated
		// in modifica, so a column change means updating both lists, both SQL texts and
		// drToDataField.
		cmd.Parameters.Add("UID",SqlDbType.UniqueIdentifier,16);
		cmd.Parameters.Add("Codice",SqlDbType.VarChar,16);
		cmd.Parameters.Add("DataComp",SqlDbType.DateTime,16);
		cmd.Parameters.Add("ConSpe",SqlDbType.Int,4);
		cmd.Parameters.Add("ConSpeNota",SqlDbType.VarChar,255);
		cmd.Parameters.Add("Alimentazione",SqlDbType.Int,4);
		cmd.Parameters.Add("Peso",SqlDbType.VarChar,6);
		cmd.Parameters.Add("PercPeso",SqlDbType.VarChar,6);
		cmd.Parameters.Add("Lunghezza",SqlDbType.VarChar,10);
		cmd.Parameters.Add("PercLunghezza",SqlDbType.VarChar,6);
		cmd.Parameters.Add("CircCranica",SqlDbType.VarChar,10);
		cmd.Parameters.Add("PercCircCranica",SqlDbType.VarChar,6);
		cmd.Parameters.Add("EsamOb",SqlDbType.Int,4);
		cmd.Parameters.Add("ElemRil",SqlDbType.VarChar,255);
		cmd.Parameters.Add("Ortolani",SqlDbType.Int,4);
		cmd.Parameters.Add("Retina",SqlDbType.Int,4);
		cmd.Parameters.Add("SvilPsicMot",SqlDbType.Int,4);
		cmd.Parameters.Add("SvilPsicMotNota",SqlDbType.VarChar,255);
		cmd.Parameters.Add("ReazioneRum",SqlDbType.Int,4);
		cmd.Parameters.Add("AutoTrasp",SqlDbType.Int,4);
		cmd.Parameters.Add("PromAllSeno",SqlDbType.Int,4);
		cmd.Parameters.Add("IllCalVacc",SqlDbType.Int,4);
		cmd.Parameters.Add("PosSonno",SqlDbType.Int,4);
		cmd.Parameters.Add("Conclusione",SqlDbType.Int,4);
		cmd.Parameters.Add("ProblemiRilInt",SqlDbType.VarChar,255);
		cmd.Parameters.Add("ProblemiRilCro",SqlDbType.VarChar,255);
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar,6);
		cmd.Parameters.Add("TestUdito",SqlDbType.Int,4);
		cmd.Parameters.Add("SecondoLivello",SqlDbType.Int,4);
		cmd.Parameters.Add("AllattamentoRic",SqlDbType.Int,4);
		cmd.Parameters.Add("DormeSupino",SqlDbType.Int,4);
		cmd.Parameters.Add("FumoCasa",SqlDbType.Int,4);


		// Every value except USER_UPDATE passes through database.CheckNull, and every call uses
		// the same second argument; the item's properties supply every column except USER_UPDATE
		// and the two time columns.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters["ConSpe"].Value = database.CheckNull(item.conspe, "-1232356");
		cmd.Parameters["ConSpeNota"].Value = database.CheckNull(item.conspenota, "-1232356");
		cmd.Parameters["Alimentazione"].Value = database.CheckNull(item.alimentazione, "-1232356");
		cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmd.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
		cmd.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
		cmd.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
		cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmd.Parameters["Ortolani"].Value = database.CheckNull(item.ortolani, "-1232356");
		cmd.Parameters["Retina"].Value = database.CheckNull(item.retina, "-1232356");
		cmd.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
		cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmd.Parameters["ReazioneRum"].Value = database.CheckNull(item.reazionerum, "-1232356");
		cmd.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
		cmd.Parameters["PromAllSeno"].Value = database.CheckNull(item.promallseno, "-1232356");
		cmd.Parameters["IllCalVacc"].Value = database.CheckNull(item.illcalvacc, "-1232356");
		cmd.Parameters["PosSonno"].Value = database.CheckNull(item.possonno, "-1232356");
		cmd.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
		cmd.Parameters["ProblemiRilInt"].Value = database.CheckNull(item.problemirilint, "-1232356");
		cmd.Parameters["ProblemiRilCro"].Value = database.CheckNull(item.problemirilcro, "-1232356");
		// USER_UPDATE ignores the item and records whoever is logged in when the save happens,
		// bound as VarChar of size 6.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["TestUdito"].Value = database.CheckNull(item.testudito, "-1232356");
		cmd.Parameters["SecondoLivello"].Value = database.CheckNull(item.secondolivello, "-1232356");
		cmd.Parameters["AllattamentoRic"].Value = database.CheckNull(item.allattamentoric, "-1232356");
		cmd.Parameters["DormeSupino"].Value = database.CheckNull(item.dormesupino, "-1232356");
		cmd.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");

		// Success means any nonzero result from database.Execute.
		return database.Execute(ref cmd) != 0;
	}
	
	/// <summary>
	/// Overwrites every column of the row with this UID. UID appears only in the WHERE clause and
	/// never changes. Returns false when no row matches. As in the insert, values go
	/// through CheckNull.
	/// </summary>
	private bool modifica(dati_PedBilancioUno item)
	{
		SqlCommand cmd = new SqlCommand(@"update [PedBilancioUno] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [ConSpe] = @ConSpe, [ConSpeNota] = @ConSpeNota, [Alimentazione] = @Alimentazione, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [CircCranica] = @CircCranica, [PercCircCranica] = @PercCircCranica, [EsamOb] = @EsamOb, [ElemRil] = @ElemRil, [Ortolani] = @Ortolani, [Retina] = @Retina, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [ReazioneRum] = @ReazioneRum, [AutoTrasp] = @AutoTrasp, [PromAllSeno] = @PromAllSeno, [IllCalVacc] = @IllCalVacc, [PosSonno] = @PosSonno, [Conclusione] = @Conclusione, [ProblemiRilInt] = @ProblemiRilInt, [ProblemiRilCro] = @ProblemiRilCro, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [TestUdito] = @TestUdito, [SecondoLivello] = @SecondoLivello, [AllattamentoRic] = @AllattamentoRic, [DormeSupino] = @DormeSupino, [FumoCasa] = @FumoCasa, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID",SqlDbType.UniqueIdentifier,16);
		cmd.Parameters.Add("Codice",SqlDbType.VarChar,16);
		cmd.Parameters.Add("DataComp",SqlDbType.DateTime,16);
		cmd.Parameters.Add("ConSpe",SqlDbType.Int,4);
		cmd.Parameters.Add("ConSpeNota",SqlDbType.VarChar,255);
		cmd.Parameters.Add("Alimentazione",SqlDbType.Int,4);
		cmd.Parameters.Add("Peso",SqlDbType.VarChar,6);
		cmd.Parameters.Add("PercPeso",SqlDbType.VarChar,6);
		cmd.Parameters.Add("Lunghezza",SqlDbType.VarChar,10);
		cmd.Parameters.Add("PercLunghezza",SqlDbType.VarChar,6);
		cmd.Parameters.Add("CircCranica",SqlDbType.VarChar,10);
		cmd.Parameters.Add("PercCircCranica",SqlDbType.VarChar,6);
		cmd.Parameters.Add("EsamOb",SqlDbType.Int,4);
		cmd.Parameters.Add("ElemRil",SqlDbType.VarChar,255);
		cmd.Parameters.Add("Ortolani",SqlDbType.Int,4);
		cmd.Parameters.Add("Retina",SqlDbType.Int,4);
		cmd.Parameters.Add("SvilPsicMot",SqlDbType.Int,4);
		cmd.Parameters.Add("SvilPsicMotNota",SqlDbType.VarChar,255);
		cmd.Parameters.Add("ReazioneRum",SqlDbType.Int,4);
		cmd.Parameters.Add("AutoTrasp",SqlDbType.Int,4);
		cmd.Parameters.Add("PromAllSeno",SqlDbType.Int,4);
		cmd.Parameters.Add("IllCalVacc",SqlDbType.Int,4);
		cmd.Parameters.Add("PosSonno",SqlDbType.Int,4);
		cmd.Parameters.Add("Conclusione",SqlDbType.Int,4);
		cmd.Parameters.Add("ProblemiRilInt",SqlDbType.VarChar,255);
		cmd.Parameters.Add("ProblemiRilCro",SqlDbType.VarChar,255);
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar,6);
		cmd.Parameters.Add("TestUdito",SqlDbType.Int,4);
		cmd.Parameters.Add("SecondoLivello",SqlDbType.Int,4);
		cmd.Parameters.Add("AllattamentoRic",SqlDbType.Int,4);
		cmd.Parameters.Add("DormeSupino",SqlDbType.Int,4);
		cmd.Parameters.Add("FumoCasa",SqlDbType.Int,4);

		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters["ConSpe"].Value = database.CheckNull(item.conspe, "-1232356");
		cmd.Parameters["ConSpeNota"].Value = database.CheckNull(item.conspenota, "-1232356");
		cmd.Parameters["Alimentazione"].Value = database.CheckNull(item.alimentazione, "-1232356");
		cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmd.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
		cmd.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
		cmd.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
		cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmd.Parameters["Ortolani"].Value = database.CheckNull(item.ortolani, "-1232356");
		cmd.Parameters["Retina"].Value = database.CheckNull(item.retina, "-1232356");
		cmd.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
		cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmd.Parameters["ReazioneRum"].Value = database.CheckNull(item.reazionerum, "-1232356");
		cmd.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
		cmd.Parameters["PromAllSeno"].Value = database.CheckNull(item.promallseno, "-1232356");
		cmd.Parameters["IllCalVacc"].Value = database.CheckNull(item.illcalvacc, "-1232356");
		cmd.Parameters["PosSonno"].Value = database.CheckNull(item.possonno, "-1232356");
		cmd.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
		cmd.Parameters["ProblemiRilInt"].Value = database.CheckNull(item.problemirilint, "-1232356");
		cmd.Parameters["ProblemiRilCro"].Value = database.CheckNull(item.problemirilcro, "-1232356");
		// Each update overwrites USER_UPDATE with the current login, replacing whatever the row
		// held before.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["TestUdito"].Value = database.CheckNull(item.testudito, "-1232356");
		cmd.Parameters["SecondoLivello"].Value = database.CheckNull(item.secondolivello, "-1232356");
		cmd.Parameters["AllattamentoRic"].Value = database.CheckNull(item.allattamentoric, "-1232356");
		cmd.Parameters["DormeSupino"].Value = database.CheckNull(item.dormesupino, "-1232356");
		cmd.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");

		return database.Execute(ref cmd) != 0;
	}
	
	/// <summary>
	/// Maps one DataRow to a new dati_PedBilancioUno by column name, so every column read here must
	/// be in the result set; TIME_UPDATE, USER_UPDATE and TIME_SINC are not read.
	/// </summary>
	private dati_PedBilancioUno drToDataField(DataRow dr)
	{
		dati_PedBilancioUno item = new dati_PedBilancioUno();

		// A value-type column is copied only when it is not DBNull; otherwise the property keeps
		// its default, which is Guid.Empty for uid, DateTime.MinValue for datacomp and 0 for each
		// Int32 field.
		if(dr["UID"] != DBNull.Value) {
			item.uid = Guid.Parse(dr["UID"].ToString());
		}
		// String columns have no DBNull check, and DBNull.ToString() returns an empty string, so a
		// NULL Codice becomes "" rather than null.
		item.codice = dr["Codice"].ToString();
		
		if(dr["DataComp"] != DBNull.Value) {
			item.datacomp = Convert.ToDateTime(dr["DataComp"]);
		}
		
		// Example: a NULL ConSpe leaves conspe at 0, and dati_PedBilancioUnoBase.base_IsValid
		// rejects 0, so an item loaded this way fails that check until conspe is set.
		if(dr["ConSpe"] != DBNull.Value) {
			item.conspe = Convert.ToInt32(dr["ConSpe"]);
		}
		item.conspenota = dr["ConSpeNota"].ToString();
		
		if(dr["Alimentazione"] != DBNull.Value) {
			item.alimentazione = Convert.ToInt32(dr["Alimentazione"]);
		}
		// The measurement columns are kept as the strings stored, with no numeric conversion.
		item.peso = dr["Peso"].ToString();
		item.percpeso = dr["PercPeso"].ToString();
		item.lunghezza = dr["Lunghezza"].ToString();
		item.perclunghezza = dr["PercLunghezza"].ToString();
		item.circcranica = dr["CircCranica"].ToString();
		item.perccirccranica = dr["PercCircCranica"].ToString();
		
		if(dr["EsamOb"] != DBNull.Value) {
			item.esamob = Convert.ToInt32(dr["EsamOb"]);
		}
		item.elemril = dr["ElemRil"].ToString();
		
		if(dr["Ortolani"] != DBNull.Value) {
			item.ortolani = Convert.ToInt32(dr["Ortolani"]);
		}
		
		if(dr["Retina"] != DBNull.Value) {
			item.retina = Convert.ToInt32(dr["Retina"]);
		}
		
		if(dr["SvilPsicMot"] != DBNull.Value) {
			item.svilpsicmot = Convert.ToInt32(dr["SvilPsicMot"]);
		}
		item.svilpsicmotnota = dr["SvilPsicMotNota"].ToString();
		
		if(dr["ReazioneRum"] != DBNull.Value) {
			item.reazionerum = Convert.ToInt32(dr["ReazioneRum"]);
		}
		
		if(dr["AutoTrasp"] != DBNull.Value) {
			item.autotrasp = Convert.ToInt32(dr["AutoTrasp"]);
		}
		
		if(dr["PromAllSeno"] != DBNull.Value) {
			item.promallseno = Convert.ToInt32(dr["PromAllSeno"]);
		}
		
		if(dr["IllCalVacc"] != DBNull.Value) {
			item.illcalvacc = Convert.ToInt32(dr["IllCalVacc"]);
		}
		
		if(dr["PosSonno"] != DBNull.Value) {
			item.possonno = Convert.ToInt32(dr["PosSonno"]);
		}
		
		if(dr["Conclusione"] != DBNull.Value) {
			item.conclusione = Convert.ToInt32(dr["Conclusione"]);
		}
		item.problemirilint = dr["ProblemiRilInt"].ToString();
		item.problemirilcro = dr["ProblemiRilCro"].ToString();
		
		if(dr["TestUdito"] != DBNull.Value) {
			item.testudito = Convert.ToInt32(dr["TestUdito"]);
		}
		
		if(dr["SecondoLivello"] != DBNull.Value) {
			item.secondolivello = Convert.ToInt32(dr["SecondoLivello"]);
		}
		
		if(dr["AllattamentoRic"] != DBNull.Value) {
			item.allattamentoric = Convert.ToInt32(dr["AllattamentoRic"]);
		}
		
		if(dr["DormeSupino"] != DBNull.Value) {
			item.dormesupino = Convert.ToInt32(dr["DormeSupino"]);
		}
		
		if(dr["FumoCasa"] != DBNull.Value) {
			item.fumocasa = Convert.ToInt32(dr["FumoCasa"]);
		}

		return item;
	}

	/// <summary>
	/// Saves item as either an insert or an update; the bool passed back is the one inserisci or
	/// modifica returns.
	/// </summary>
	protected bool base_Salva(dati_PedBilancioUno item)
	{
		// An invalid item returns false before any query runs, and a null item throws
		// NullReferenceException here.
		if(!item.IsValid()) return false;
		
		// Existence is checked with a separate select before the write. Example: a uid with no row
		// goes to inserisci, and a uid already stored goes to modifica.
		if(base_getItem(item.uid) == null)
			return inserisci(item);
		
		return modifica(item);
	}
}
