/*
 * Reads and writes rows of the PedSchedaNeonatologica table as dati_PedSchedaNeonatologica
 * records, using parameterised SqlCommand objects run through the shared database helper. Both
 * read paths, base_getItem and base_getList, turn each result row into a record with
 * drToDataField. base_Salva is the save path: it rejects items that fail IsValid, then looks the
 * uid up with base_getItem and calls inserisci when nothing comes back or modifica when a row
 * exists. Both writers stamp USER_UPDATE from Global.CodiceMedicoLogin and let the server set
 * TIME_UPDATE and TIME_SINC with GETDATE(). The protected base_ methods are what a derived class
 * calls; the insert, update and mapping helpers are private.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;

/// <summary>
/// Abstract, so it is reached through a derived class. No method here keeps state between calls:
/// each builds its own command, and a missing row shows up as null from base_getItem or an empty
/// list from base_getList.
/// </summary>
public abstract class PedSchedaNeonatologicaBase
{
	/// <summary>
	/// Deletes the row whose UID equals uid. The result is true only when database.Execute returns
	/// a non-zero value, so any zero from Execute comes back to the caller as false.
	/// </summary>
	protected bool base_elimina(System.Guid uid)
	{
	    SqlCommand cmd = new SqlCommand(""
				+ "delete from [PedSchedaNeonatologica] \r\n"
				+ "\t\t\t\tWHERE [UID] = @UID");
        // The name is given without an @ prefix, which SqlClient accepts for the @UID placeholder.
        // The indexer on the next line looks the parameter up by the same string, so both
        // spellings must stay identical; every parameter in this class follows this pattern.
        cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
                cmd.Parameters["UID"].Value = uid;

        return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Returns the record for uid, or null when the query returns no rows. base_Salva depends on
	/// that null to choose between insert and update, so returning an empty record instead would
	/// send every save to modifica. If more than one row came back, only the first would be mapped.
	/// </summary>
	protected dati_PedSchedaNeonatologica base_getItem(System.Guid uid)
	{
		SqlCommand cmd = new SqlCommand(""
			+ "select * from [PedSchedaNeonatologica] \r\n"
			+ "\t\t\t\tWHERE [UID] = @UID");
        cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
                cmd.Parameters["UID"].Value = uid;

		DataTable dt = database.getDataTableFromCmd(ref cmd);

		dati_PedSchedaNeonatologica item = null;

		if (dt.Rows.Count > 0)
			item = drToDataField(dt.Rows[0]);
		return item;
	}

	/// <summary>
	/// Lists records whose Codice equals the given text. A null, empty or "-1" argument applies
	/// no filter and returns every row in the table.
	/// </summary>
	protected List<dati_PedSchedaNeonatologica> base_getList(string codice)
	{
		// WHERE 1=1 keeps the statement valid when no filter is added, and lets the optional
		// Codice test below be appended as a plain AND clause without checking whether a WHERE
		// already exists.
		SqlCommand cmd = new SqlCommand(""
			+ "select * from [PedSchedaNeonatologica] \r\n"
			+ "\t\t\t\tWHERE 1=1 ");
				if (!(codice == null || codice.ToString() == "" || codice.ToString() == "-1"))
				{
					// This is equality, not a substring match. For example, "123" matches neither
					// "A1234" nor "1230".
					cmd.CommandText += " AND [PedSchedaNeonatologica].Codice = @codice";
					// Declared VarChar of length 16, the same type and size that inserisci and
					// modifica give Codice, so a change to the column size belongs in all three
					// places.
					cmd.Parameters.Add("codice", System.Data.SqlDbType.VarChar, 16);
					cmd.Parameters["codice"].Value = codice;
				}
		// There is no ORDER BY, so the order of the list is whatever the server returns and
		// callers should not rely on it.
		DataTable dt = database.getDataTableFromCmd(ref cmd);

		List<dati_PedSchedaNeonatologica> list = new List<dati_PedSchedaNeonatologica>();
		// Every row goes through drToDataField, so list items get the same empty strings and
		// default values for NULL columns as a record from base_getItem. A query with no rows
		// gives an empty list, never null.
		foreach (DataRow dr in dt.Rows)
			list.Add(drToDataField(dr));

		return list;
	}

	/// <summary>
	/// Writes a new row from every field of item. Within this class it is only called by
	/// base_Salva, after base_getItem found no row with item.uid.
	/// </summary>
	private bool inserisci(dati_PedSchedaNeonatologica item)
	{
		// The column list and the VALUES list are matched by position: the Nth column takes the
		// Nth value. Adding a column means editing both lists at the same place, plus a
		// Parameters.Add and a value assignment below, and the same again in modifica. TIME_UPDATE
		// and TIME_SINC get GETDATE(), the database server's clock, and have no parameter.
		SqlCommand cmd = new SqlCommand(""
			+ "insert into [PedSchedaNeonatologica] ([UID], [Codice], [Registro], [Cartella], [OraNascita], [EtaGestaz], [PesoNasc], [Lunghezza], [CircCranica], [Apgar1], [Apgar5], [DataDim], [PesoDim], [ProblemiGrav], [ProblemiGravNote], [TipoParto], [Patologia], [GruppoSan], [RH], [Coombs], [Ortolani], [Malformazioni], [ProblemiRil], [ProblemiRilNote], [IndaginiLab], [ProfilOculare], [VitaminaK], [OsIm], [DataVaccB], [OraVaccB], [LottoVaccB], [DataLottoVaccB], [DataImmuB], [OraImmuB], [LottoImmuB], [DataLottoImmuB], [PKU], [NumBambino], [SenoOre], [NoSenoMotivo], [Formula], [FormulaNota], [Alimentazione], [CuraMoncone], [TIME_UPDATE], [USER_UPDATE], [Otoe], [RisOtoe], [TIME_SINC])\r\n"
			+ "\t\t\t\t  VALUES (@UID, @Codice, @Registro, @Cartella, @OraNascita, @EtaGestaz, @PesoNasc, @Lunghezza, @CircCranica, @Apgar1, @Apgar5, @DataDim, @PesoDim, @ProblemiGrav, @ProblemiGravNote, @TipoParto, @Patologia, @GruppoSan, @RH, @Coombs, @Ortolani, @Malformazioni, @ProblemiRil, @ProblemiRilNote, @IndaginiLab, @ProfilOculare, @VitaminaK, @OsIm, @DataVaccB, @OraVaccB, @LottoVaccB, @DataLottoVaccB, @DataImmuB, @OraImmuB, @LottoImmuB, @DataLottoImmuB, @PKU, @NumBambino, @SenoOre, @NoSenoMotivo, @Formula, @FormulaNota, @Alimentazione, @CuraMoncone, GETDATE(), @USER_UPDATE, @Otoe, @RisOtoe, GETDATE())");
        // Each Add fixes the SQL type and declared length of a parameter. For example, Codice is
        // VarChar(16), the note fields are VarChar(255) and USER_UPDATE is VarChar(6), while int
        // parameters get size 4 and DateTime size 16. The same names, types and sizes are repeated
        // in modifica.
        cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Registro", System.Data.SqlDbType.VarChar, 20);
        cmd.Parameters.Add("Cartella", System.Data.SqlDbType.VarChar, 20);
        cmd.Parameters.Add("OraNascita", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("EtaGestaz", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("PesoNasc", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("Lunghezza", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("CircCranica", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Apgar1", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("Apgar5", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("DataDim", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PesoDim", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("ProblemiGrav", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("ProblemiGravNote", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("TipoParto", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("Patologia", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("GruppoSan", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("RH", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("Coombs", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("Ortolani", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("Malformazioni", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ProblemiRil", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("ProblemiRilNote", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("IndaginiLab", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ProfilOculare", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("VitaminaK", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("OsIm", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("DataVaccB", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("OraVaccB", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("LottoVaccB", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("DataLottoVaccB", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DataImmuB", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("OraImmuB", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("LottoImmuB", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("DataLottoImmuB", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PKU", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("NumBambino", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("SenoOre", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("NoSenoMotivo", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Formula", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("FormulaNota", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Alimentazione", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("CuraMoncone", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Otoe", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("RisOtoe", System.Data.SqlDbType.Int, 4);
				// Every item value here goes through database.CheckNull with the same second
				// argument. modifica passes its text and date values through the same helper,
				// so its handling applies on every save of a record.
				cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
				cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
				cmd.Parameters["Registro"].Value = database.CheckNull(item.registro, "-1232356");
				cmd.Parameters["Cartella"].Value = database.CheckNull(item.cartella, "-1232356");
				cmd.Parameters["OraNascita"].Value = database.CheckNull(item.oranascita, "-1232356");
				cmd.Parameters["EtaGestaz"].Value = database.CheckNull(item.etagestaz, "-1232356");
				cmd.Parameters["PesoNasc"].Value = database.CheckNull(item.pesonasc, "-1232356");
				cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
				cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
				cmd.Parameters["Apgar1"].Value = database.CheckNull(item.apgar1, "-1232356");
				cmd.Parameters["Apgar5"].Value = database.CheckNull(item.apgar5, "-1232356");
				cmd.Parameters["DataDim"].Value = database.CheckNull(item.datadim, "-1232356");
				cmd.Parameters["PesoDim"].Value = database.CheckNull(item.pesodim, "-1232356");
				cmd.Parameters["ProblemiGrav"].Value = database.CheckNull(item.problemigrav, "-1232356");
				cmd.Parameters["ProblemiGravNote"].Value = database.CheckNull(item.problemigravnote, "-1232356");
				cmd.Parameters["TipoParto"].Value = database.CheckNull(item.tipoparto, "-1232356");
				cmd.Parameters["Patologia"].Value = database.CheckNull(item.patologia, "-1232356");
				cmd.Parameters["GruppoSan"].Value = database.CheckNull(item.grupposan, "-1232356");
				cmd.Parameters["RH"].Value = database.CheckNull(item.rh, "-1232356");
				cmd.Parameters["Coombs"].Value = database.CheckNull(item.coombs, "-1232356");
				cmd.Parameters["Ortolani"].Value = database.CheckNull(item.ortolani, "-1232356");
				cmd.Parameters["Malformazioni"].Value = database.CheckNull(item.malformazioni, "-1232356");
				cmd.Parameters["ProblemiRil"].Value = database.CheckNull(item.problemiril, "-1232356");
				cmd.Parameters["ProblemiRilNote"].Value = database.CheckNull(item.problemirilnote, "-1232356");
				cmd.Parameters["IndaginiLab"].Value = database.CheckNull(item.indaginilab, "-1232356");
				cmd.Parameters["ProfilOculare"].Value = database.CheckNull(item.profiloculare, "-1232356");
				cmd.Parameters["VitaminaK"].Value = database.CheckNull(item.vitaminak, "-1232356");
				cmd.Parameters["OsIm"].Value = database.CheckNull(item.osim, "-1232356");
				cmd.Parameters["DataVaccB"].Value = database.CheckNull(item.datavaccb, "-1232356");
				cmd.Parameters["OraVaccB"].Value = database.CheckNull(item.oravaccb, "-1232356");
				cmd.Parameters["LottoVaccB"].Value = database.CheckNull(item.lottovaccb, "-1232356");
				cmd.Parameters["DataLottoVaccB"].Value = database.CheckNull(item.datalottovaccb, "-1232356");
				cmd.Parameters["DataImmuB"].Value = database.CheckNull(item.dataimmub, "-1232356");
				cmd.Parameters["OraImmuB"].Value = database.CheckNull(item.oraimmub, "-1232356");
				cmd.Parameters["LottoImmuB"].Value = database.CheckNull(item.lottoimmub, "-1232356");
				cmd.Parameters["DataLottoImmuB"].Value = database.CheckNull(item.datalottoimmub, "-1232356");
				cmd.Parameters["PKU"].Value = database.CheckNull(item.pku, "-1232356");
				cmd.Parameters["NumBambino"].Value = database.CheckNull(item.numbambino, "-1232356");
				cmd.Parameters["SenoOre"].Value = database.CheckNull(item.senoore, "-1232356");
				cmd.Parameters["NoSenoMotivo"].Value = database.CheckNull(item.nosenomotivo, "-1232356");
				cmd.Parameters["Formula"].Value = database.CheckNull(item.formula, "-1232356");
				cmd.Parameters["FormulaNota"].Value = database.CheckNull(item.formulanota, "-1232356");
				cmd.Parameters["Alimentazione"].Value = database.CheckNull(item.alimentazione, "-1232356");
				cmd.Parameters["CuraMoncone"].Value = database.CheckNull(item.curamoncone, "-1232356");
				// USER_UPDATE is taken from Global.CodiceMedicoLogin, not from item, so the row
				// records whoever is logged in when the save runs. It is also the one value here
				// not routed through CheckNull.
				cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
				cmd.Parameters["Otoe"].Value = database.CheckNull(item.otoe, "-1232356");
				cmd.Parameters["RisOtoe"].Value = database.CheckNull(item.risotoe, "-1232356");

		// Success is a non-zero return from database.Execute; base_Salva hands this boolean
		// straight back to its caller.
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Overwrites every data column of the row whose UID equals item.uid with the item's current
	/// values, including fields the caller left at their defaults. UID appears only in the WHERE
	/// clause, so it never changes. Within this class it is only called by base_Salva, after
	/// base_getItem found the row.
	/// </summary>
	private bool modifica(dati_PedSchedaNeonatologica item)
	{
		// TIME_UPDATE and TIME_SINC are set from GETDATE() as in inserisci, so each update
		// refreshes both timestamps, and USER_UPDATE is reset to the current login.
		SqlCommand cmd = new SqlCommand(""
			+ "update [PedSchedaNeonatologica] SET \r\n"
			+ "\t\t\t\t[Codice] = @Codice, [Registro] = @Registro, [Cartella] = @Cartella, [OraNascita] = @OraNascita, [EtaGestaz] = @EtaGestaz, [PesoNasc] = @PesoNasc, [Lunghezza] = @Lunghezza, [CircCranica] = @CircCranica, [Apgar1] = @Apgar1, [Apgar5] = @Apgar5, [DataDim] = @DataDim, [PesoDim] = @PesoDim, [ProblemiGrav] = @ProblemiGrav, [ProblemiGravNote] = @ProblemiGravNote, [TipoParto] = @TipoParto, [Patologia] = @Patologia, [GruppoSan] = @GruppoSan, [RH] = @RH, [Coombs] = @Coombs, [Ortolani] = @Ortolani, [Malformazioni] = @Malformazioni, [ProblemiRil] = @ProblemiRil, [ProblemiRilNote] = @ProblemiRilNote, [IndaginiLab] = @IndaginiLab, [ProfilOculare] = @ProfilOculare, [VitaminaK] = @VitaminaK, [OsIm] = @OsIm, [DataVaccB] = @DataVaccB, [OraVaccB] = @OraVaccB, [LottoVaccB] = @LottoVaccB, [DataLottoVaccB] = @DataLottoVaccB, [DataImmuB] = @DataImmuB, [OraImmuB] = @OraImmuB, [LottoImmuB] = @LottoImmuB, [DataLottoImmuB] = @DataLottoImmuB, [PKU] = @PKU, [NumBambino] = @NumBambino, [SenoOre] = @SenoOre, [NoSenoMotivo] = @NoSenoMotivo, [Formula] = @Formula, [FormulaNota] = @FormulaNota, [Alimentazione] = @Alimentazione, [CuraMoncone] = @CuraMoncone, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Otoe] = @Otoe, [RisOtoe] = @RisOtoe, TIME_SINC = GETDATE()\r\n"
			+ "\t\t\t\tWHERE [UID] = @UID");
        cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Registro", System.Data.SqlDbType.VarChar, 20);
        cmd.Parameters.Add("Cartella", System.Data.SqlDbType.VarChar, 20);
        cmd.Parameters.Add("OraNascita", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("EtaGestaz", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("PesoNasc", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("Lunghezza", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("CircCranica", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("Apgar1", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("Apgar5", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("DataDim", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PesoDim", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("ProblemiGrav", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("ProblemiGravNote", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("TipoParto", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("Patologia", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("GruppoSan", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("RH", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("Coombs", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("Ortolani", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("Malformazioni", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ProblemiRil", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("ProblemiRilNote", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("IndaginiLab", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ProfilOculare", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("VitaminaK", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("OsIm", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("DataVaccB", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("OraVaccB", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("LottoVaccB", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("DataLottoVaccB", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DataImmuB", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("OraImmuB", System.Data.SqlDbType.VarChar, 5);
        cmd.Parameters.Add("LottoImmuB", System.Data.SqlDbType.VarChar, 10);
        cmd.Parameters.Add("DataLottoImmuB", System.Data.SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PKU", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("NumBambino", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("SenoOre", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("NoSenoMotivo", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Formula", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("FormulaNota", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Alimentazione", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("CuraMoncone", System.Data.SqlDbType.VarChar, 255);
        cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Otoe", System.Data.SqlDbType.Int, 4);
        cmd.Parameters.Add("RisOtoe", System.Data.SqlDbType.Int, 4);
				// UID is assigned as it stands, without CheckNull, unlike in inserisci; it is only
				// used to find the row.
				cmd.Parameters["UID"].Value = item.uid;
				cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
				cmd.Parameters["Registro"].Value = database.CheckNull(item.registro, "-1232356");
				cmd.Parameters["Cartella"].Value = database.CheckNull(item.cartella, "-1232356");
				cmd.Parameters["OraNascita"].Value = database.CheckNull(item.oranascita, "-1232356");
				cmd.Parameters["EtaGestaz"].Value = database.CheckNull(item.etagestaz, "-1232356");
				cmd.Parameters["PesoNasc"].Value = database.CheckNull(item.pesonasc, "-1232356");
				cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
				cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
				cmd.Parameters["Apgar1"].Value = database.CheckNull(item.apgar1, "-1232356");
				cmd.Parameters["Apgar5"].Value = database.CheckNull(item.apgar5, "-1232356");
				cmd.Parameters["DataDim"].Value = database.CheckNull(item.datadim, "-1232356");
				cmd.Parameters["PesoDim"].Value = database.CheckNull(item.pesodim, "-1232356");
				// Int fields are assigned as plain values here rather than through CheckNull as in
				// inserisci, so an int left at 0 is sent to the database as 0. The same applies to
				// every int parameter below.
				cmd.Parameters["ProblemiGrav"].Value = item.problemigrav;
				cmd.Parameters["ProblemiGravNote"].Value = database.CheckNull(item.problemigravnote, "-1232356");
				cmd.Parameters["TipoParto"].Value = item.tipoparto;
				cmd.Parameters["Patologia"].Value = item.patologia;
				cmd.Parameters["GruppoSan"].Value = item.grupposan;
				cmd.Parameters["RH"].Value = item.rh;
				cmd.Parameters["Coombs"].Value = item.coombs;
				cmd.Parameters["Ortolani"].Value = item.ortolani;
				cmd.Parameters["Malformazioni"].Value = database.CheckNull(item.malformazioni, "-1232356");
				cmd.Parameters["ProblemiRil"].Value = item.problemiril;
				cmd.Parameters["ProblemiRilNote"].Value = database.CheckNull(item.problemirilnote, "-1232356");
				cmd.Parameters["IndaginiLab"].Value = database.CheckNull(item.indaginilab, "-1232356");
				cmd.Parameters["ProfilOculare"].Value = database.CheckNull(item.profiloculare, "-1232356");
				cmd.Parameters["VitaminaK"].Value = database.CheckNull(item.vitaminak, "-1232356");
				cmd.Parameters["OsIm"].Value = item.osim;
				cmd.Parameters["DataVaccB"].Value = database.CheckNull(item.datavaccb, "-1232356");
				cmd.Parameters["OraVaccB"].Value = database.CheckNull(item.oravaccb, "-1232356");
				cmd.Parameters["LottoVaccB"].Value = database.CheckNull(item.lottovaccb, "-1232356");
				cmd.Parameters["DataLottoVaccB"].Value = database.CheckNull(item.datalottovaccb, "-1232356");
				cmd.Parameters["DataImmuB"].Value = database.CheckNull(item.dataimmub, "-1232356");
				cmd.Parameters["OraImmuB"].Value = database.CheckNull(item.oraimmub, "-1232356");
				cmd.Parameters["LottoImmuB"].Value = database.CheckNull(item.lottoimmub, "-1232356");
				cmd.Parameters["DataLottoImmuB"].Value = database.CheckNull(item.datalottoimmub, "-1232356");
				cmd.Parameters["PKU"].Value = item.pku;
				cmd.Parameters["NumBambino"].Value = item.numbambino;
				cmd.Parameters["SenoOre"].Value = item.senoore;
				cmd.Parameters["NoSenoMotivo"].Value = database.CheckNull(item.nosenomotivo, "-1232356");
				cmd.Parameters["Formula"].Value = item.formula;
				cmd.Parameters["FormulaNota"].Value = database.CheckNull(item.formulanota, "-1232356");
				cmd.Parameters["Alimentazione"].Value = item.alimentazione;
				cmd.Parameters["CuraMoncone"].Value = database.CheckNull(item.curamoncone, "-1232356");
				cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
				cmd.Parameters["Otoe"].Value = item.otoe;
				cmd.Parameters["RisOtoe"].Value = item.risotoe;

		// If no row has item.uid, the UPDATE changes nothing, and the boolean then depends on what
		// database.Execute returns for that case.
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Builds a record from one row by column name, so each column read below must be present in
	/// the row; the select * queries in this class provide them as long as the table keeps these
	/// columns. Text columns go through ToString, and value-type columns are read only when they
	/// are not DBNull.
	/// </summary>
	private dati_PedSchedaNeonatologica drToDataField(DataRow dr)
	{
            dati_PedSchedaNeonatologica item = new dati_PedSchedaNeonatologica();
                // A NULL UID leaves uid at Guid.Empty. The value is converted through its text
                // form and Guid.Parse rather than cast.
                if (dr["UID"] != System.DBNull.Value)
                {
                    item.uid = Guid.Parse(dr["UID"].ToString());
                }
                // DBNull.ToString returns an empty string, so a NULL Codice becomes "" rather than
                // null, and after mapping a NULL text column cannot be told apart from a stored
                // empty string. Every text column below behaves the same way.
                item.codice = dr["Codice"].ToString();
                item.registro = dr["Registro"].ToString();
                item.cartella = dr["Cartella"].ToString();
                item.oranascita = dr["OraNascita"].ToString();
                item.etagestaz = dr["EtaGestaz"].ToString();
                item.pesonasc = dr["PesoNasc"].ToString();
                item.lunghezza = dr["Lunghezza"].ToString();
                item.circcranica = dr["CircCranica"].ToString();
                item.apgar1 = dr["Apgar1"].ToString();
                item.apgar5 = dr["Apgar5"].ToString();
                // A NULL DataDim leaves datadim at DateTime.MinValue, the DateTime default; the
                // other date columns below follow the same rule.
                if (dr["DataDim"] != System.DBNull.Value)
                {
                    item.datadim = Convert.ToDateTime(dr["DataDim"]);
                }
                item.pesodim = dr["PesoDim"].ToString();
                // Int columns follow the same pattern: a NULL ProblemiGrav leaves problemigrav at
                // 0, which is also the value base_IsValid treats as missing, so a stored 0 and a
                // NULL read back the same.
                if (dr["ProblemiGrav"] != System.DBNull.Value)
                {
                    item.problemigrav = Convert.ToInt32(dr["ProblemiGrav"]);
                }
                item.problemigravnote = dr["ProblemiGravNote"].ToString();
                if (dr["TipoParto"] != System.DBNull.Value)
                {
                    item.tipoparto = Convert.ToInt32(dr["TipoParto"]);
                }
                if (dr["Patologia"] != System.DBNull.Value)
                {
                    item.patologia = Convert.ToInt32(dr["Patologia"]);
                }
                if (dr["GruppoSan"] != System.DBNull.Value)
                {
                    item.grupposan = Convert.ToInt32(dr["GruppoSan"]);
                }
                if (dr["RH"] != System.DBNull.Value)
                {
                    item.rh = Convert.ToInt32(dr["RH"]);
                }
                if (dr["Coombs"] != System.DBNull.Value)
                {
                    item.coombs = Convert.ToInt32(dr["Coombs"]);
                }
                if (dr["Ortolani"] != System.DBNull.Value)
                {
                    item.ortolani = Convert.ToInt32(dr["Ortolani"]);
                }
                item.malformazioni = dr["Malformazioni"].ToString();
                if (dr["ProblemiRil"] != System.DBNull.Value)
                {
                    item.problemiril = Convert.ToInt32(dr["ProblemiRil"]);
                }
                item.problemirilnote = dr["ProblemiRilNote"].ToString();
                item.indaginilab = dr["IndaginiLab"].ToString();
                item.profiloculare = dr["ProfilOculare"].ToString();
                item.vitaminak = dr["VitaminaK"].ToString();
                if (dr["OsIm"] != System.DBNull.Value)
                {
                    item.osim = Convert.ToInt32(dr["OsIm"]);
                }
                if (dr["DataVaccB"] != System.DBNull.Value)
                {
                    item.datavaccb = Convert.ToDateTime(dr["DataVaccB"]);
                }
                item.oravaccb = dr["OraVaccB"].ToString();
                item.lottovaccb = dr["LottoVaccB"].ToString();
                if (dr["DataLottoVaccB"] != System.DBNull.Value)
                {
                    item.datalottovaccb = Convert.ToDateTime(dr["DataLottoVaccB"]);
                }
                if (dr["DataImmuB"] != System.DBNull.Value)
                {
                    item.dataimmub = Convert.ToDateTime(dr["DataImmuB"]);
                }
                item.oraimmub = dr["OraImmuB"].ToString();
                item.lottoimmub = dr["LottoImmuB"].ToString();
                if (dr["DataLottoImmuB"] != System.DBNull.Value)
                {
                    item.datalottoimmub = Convert.ToDateTime(dr["DataLottoImmuB"]);
                }
                if (dr["PKU"] != System.DBNull.Value)
                {
                    item.pku = Convert.ToInt32(dr["PKU"]);
                }
                if (dr["NumBambino"] != System.DBNull.Value)
                {
                    item.numbambino = Convert.ToInt32(dr["NumBambino"]);
                }
                if (dr["SenoOre"] != System.DBNull.Value)
                {
                    item.senoore = Convert.ToInt32(dr["SenoOre"]);
                }
                item.nosenomotivo = dr["NoSenoMotivo"].ToString();
                if (dr["Formula"] != System.DBNull.Value)
                {
                    item.formula = Convert.ToInt32(dr["Formula"]);
                }
                item.formulanota = dr["FormulaNota"].ToString();
                if (dr["Alimentazione"] != System.DBNull.Value)
                {
                    item.alimentazione = Convert.ToInt32(dr["Alimentazione"]);
                }
                item.curamoncone = dr["CuraMoncone"].ToString();
                // Otoe and RisOtoe are the last columns copied. TIME_UPDATE, USER_UPDATE and
                // TIME_SINC come back from select * but are not copied into the record.
                if (dr["Otoe"] != System.DBNull.Value)
                {
                    item.otoe = Convert.ToInt32(dr["Otoe"]);
                }
                if (dr["RisOtoe"] != System.DBNull.Value)
                {
                    item.risotoe = Convert.ToInt32(dr["RisOtoe"]);
                }

		return item;
	}

	/// <summary>
	/// Saves item by insert or update. An item that fails IsValid returns false before any query
	/// runs. Otherwise base_getItem decides the branch: a record with a freshly generated uid finds
	/// no row and goes to inserisci, and saving the same record a second time finds that row and
	/// goes to modifica.
	/// </summary>
	protected bool base_Salva(dati_PedSchedaNeonatologica item)
	{
		if (!item.IsValid())
			return false;

		// The lookup reads and maps the whole row only to test whether it exists; the mapped
		// record is not used further.
		if (base_getItem(item.uid) == null)
			return inserisci(item);
		else
			return modifica(item);
	}

}
