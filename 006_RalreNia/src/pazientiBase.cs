/*
 * Moves patient records between the [Anagrafica Pazienti] table and dati_pazienti objects, using
 * parameterised SqlCommand objects that the database helper runs. A row is addressed by the pair
 * Codice and Tipologia: base_getItem and base_elimina filter on both, while base_getList filters
 * only on a substring of Codice. base_Salva is the single write path open to subclasses: it checks
 * item.IsValid, looks the key up through base_getItem, then calls inserisci when no row comes back
 * or modifica when one does. Both reads build their objects through drToDataField, so the insert,
 * the update and the reader must name the same columns. The audit columns come from GETDATE() on
 * the server and from Global.CodiceMedicoLogin, not from the item.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.Linq;

/// <summary>
/// Abstract base for patient data access; subclasses reach the protected base_ methods, while
/// inserisci, modifica and drToDataField stay private and are reached only through base_Salva,
/// base_getItem and base_getList.
/// </summary>
public abstract class pazientiBase
{
	/// <summary>
	/// Deletes the rows whose Codice and Tipologia both equal the arguments; a row that matches
	/// only one of the two is left alone.
	/// </summary>
	protected Boolean base_elimina(string codice,string tipologia)
	{
		SqlCommand x = new SqlCommand(@"delete from [Anagrafica Pazienti] 
				WHERE [Codice] = @Codice AND [Tipologia] = @Tipologia");
		// The sizes 16 and 3 are repeated for the key parameters in every command in this class,
		// so a change to the key column widths must be made in each of them.
		x.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		x.Parameters.Add("Tipologia", SqlDbType.VarChar, 3);
		
		x.Parameters["Codice"].Value = codice;
		x.Parameters["Tipologia"].Value = tipologia;
		

		// Returns true when database.Execute gives back a nonzero value and false when it gives
		// zero, for example when no row had that key.
		return database.Execute(ref x) != 0;
	}

	/// <summary>
	/// Loads one patient by its full key and returns null when no row matches, which base_Salva
	/// uses to choose between insert and update.
	/// </summary>
	protected dati_pazienti base_getItem(string codice,string tipologia)
	{
		SqlCommand x = new SqlCommand(@"select * from [Anagrafica Pazienti] 
				WHERE [Codice] = @Codice AND [Tipologia] = @Tipologia");
		x.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		x.Parameters.Add("Tipologia", SqlDbType.VarChar, 3);
		
		x.Parameters["Codice"].Value = codice;
		x.Parameters["Tipologia"].Value = tipologia;
		

		// select * returns every column, and drToDataField reads each one by name, so the table
		// must keep all the columns it expects.
		DataTable dt = database.getDataTableFromCmd(ref x);

		dati_pazienti resultItem = null;
		// Only the first row is mapped; the query has no ORDER BY, so if several rows shared the
		// key, which one comes back is up to the server.
		if (dt.Rows.Count > 0)
		{
			resultItem = drToDataField(dt.Rows[0]);
		}
		return resultItem;
	}

	/// <summary>
	/// Returns every patient, or only those whose Codice contains the given text; the list is
	/// empty, never null, when nothing matches.
	/// </summary>
	protected List<dati_pazienti> base_getList(string codice)
	{
		// WHERE 1=1 is always true, so optional filters can each be appended as " AND ..." without
		// checking whether a WHERE clause is already there.
		SqlCommand x = new SqlCommand(@"select * from [Anagrafica Pazienti] 
				WHERE 1=1 ");

        // The filter is skipped for null, for "" and for "-1", so any of these returns the whole
        // table.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            // The value stays a parameter and is wrapped in % wildcards on the server, giving a
            // substring match: with codice "AB", a Codice of "XAB12" matches. Any % or _ inside
            // codice acts as a LIKE wildcard too.
            x.CommandText += " AND [Anagrafica Pazienti].Codice LIKE '%' + @codice + '%'";
            x.Parameters.Add("codice", SqlDbType.VarChar, 16);
            x.Parameters["codice"].Value = codice;
        }

        // The parameter name here is lowercase "codice", unlike the other methods, and it must
        // match the @codice placeholder in the appended text.
        DataTable dt = database.getDataTableFromCmd(ref x);

		List<dati_pazienti> resultList = new List<dati_pazienti>();
		// Each row goes through drToDataField, so rows are mapped the same way as in base_getItem.
		foreach (DataRow dr in dt.Rows)
		{
			resultList.Add(drToDataField(dr));
		}
		return resultList;
	}


	/// <summary>
	/// Inserts a new row built from every field of item and returns true when database.Execute
	/// gives a nonzero value; base_Salva calls it only after base_getItem found no row with the
	/// same key.
	/// </summary>
	Boolean inserisci(dati_pazienti item)
	{
		// TIME_UPDATE and TIME_SINC have no parameter: both take GETDATE() from the server at
		// insert time. Every other column in the list needs a matching @ placeholder and a
		// parameter added below.
		SqlCommand x = new SqlCommand(@"insert into [Anagrafica Pazienti] ([Codice], [Tipologia], [Regione], [ASL], [Distretto], [FF], [CF], [Cognome], [Nome], [Età], [Indirizzo], [Sesso], [Residenza], [ASLa], [CodiceMedico], [Datainizio], [Datafine], [Numeromesi], [Importoaddebito], [Spazio], [Datanascita], [Importo], [Note], [Cessato], [Deceduto], [Trasferito], [LuogoNascita], [DistrettoP], [Tessera], [GradoParentela], [StatoCivile], [Professione], [Istruzione], [CapoFamAss], [DInDeam], [DFinDeam], [Tel], [Gravida], [GravidaDal], [TIME_UPDATE], [USER_UPDATE], [PrivacySegretaria], [PrivacyAssociato], [Liberatoria], [EspiantoOrgani], [AccanimentoTerapeutico], [PrimaGravidanza], [CausaDecesso], [CAP], [CodiceOLD], [TipoAssistito], [CodiceIstituzioneCompetente], [StatoEstero], [NumeroIdentificazionePersonale], [NumeroIdentificazioneTessera], [DataScadenzaTessera], [TesseraSASN], [SocietaNavigazione], [TIME_SINC])
				  VALUES (@Codice, @Tipologia, @Regione, @ASL, @Distretto, @FF, @CF, @Cognome, @Nome, @Età, @Indirizzo, @Sesso, @Residenza, @ASLa, @CodiceMedico, @Datainizio, @Datafine, @Numeromesi, @Importoaddebito, @Spazio, @Datanascita, @Importo, @Note, @Cessato, @Deceduto, @Trasferito, @LuogoNascita, @DistrettoP, @Tessera, @GradoParentela, @StatoCivile, @Professione, @Istruzione, @CapoFamAss, @DInDeam, @DFinDeam, @Tel, @Gravida, @GravidaDal, GETDATE(), @USER_UPDATE, @PrivacySegretaria, @PrivacyAssociato, @Liberatoria, @EspiantoOrgani, @AccanimentoTerapeutico, @PrimaGravidanza, @CausaDecesso, @CAP, @CodiceOLD, @TipoAssistito, @CodiceIstituzioneCompetente, @StatoEstero, @NumeroIdentificazionePersonale, @NumeroIdentificazioneTessera, @DataScadenzaTessera, @TesseraSASN, @SocietaNavigazione, GETDATE())");
		// Parameters are matched to the placeholders by name, so their order does not matter, but
		// each SqlDbType and Size here should follow the column's declaration in the table.
		x.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		x.Parameters.Add("Tipologia", SqlDbType.VarChar, 3);
		x.Parameters.Add("Regione", SqlDbType.VarChar, 3);
		x.Parameters.Add("ASL", SqlDbType.VarChar, 3);
		x.Parameters.Add("Distretto", SqlDbType.VarChar, 3);
		x.Parameters.Add("FF", SqlDbType.VarChar, 16);
		x.Parameters.Add("CF", SqlDbType.VarChar, 16);
		x.Parameters.Add("Cognome", SqlDbType.VarChar, 70);
		x.Parameters.Add("Nome", SqlDbType.VarChar, 70);
		x.Parameters.Add("Età", SqlDbType.VarChar, 3);
		x.Parameters.Add("Indirizzo", SqlDbType.VarChar, 70);
		x.Parameters.Add("Sesso", SqlDbType.VarChar, 1);
		x.Parameters.Add("Residenza", SqlDbType.VarChar, 6);
		x.Parameters.Add("ASLa", SqlDbType.VarChar, 3);
		x.Parameters.Add("CodiceMedico", SqlDbType.VarChar, 6);
		// Datainizio and Datafine are sent as 8-character strings, while Datanascita and the other
		// date fields use DateTime; drToDataField reads them back in those two forms.
		x.Parameters.Add("Datainizio", SqlDbType.VarChar, 8);
		x.Parameters.Add("Datafine", SqlDbType.VarChar, 8);
		x.Parameters.Add("Numeromesi", SqlDbType.VarChar, 2);
		x.Parameters.Add("Importoaddebito", SqlDbType.VarChar, 9);
		x.Parameters.Add("Spazio", SqlDbType.VarChar, 5);
		x.Parameters.Add("Datanascita", SqlDbType.DateTime, 16);
		// Importo is sent as Variant and read back in drToDataField with Convert.ToSingle, so the
		// stored value has to convert to a float.
		x.Parameters.Add("Importo", SqlDbType.Variant, 4);
		// Int32.MaxValue as the size sends Note as varchar(max), so long notes are sent in full.
		x.Parameters.Add("Note", SqlDbType.VarChar, Int32.MaxValue);
		// Cessato, Deceduto and Trasferito are SmallInt here and are read back with
		// Convert.ToInt16.
		x.Parameters.Add("Cessato", SqlDbType.SmallInt, 2);
		x.Parameters.Add("Deceduto", SqlDbType.SmallInt, 2);
		x.Parameters.Add("Trasferito", SqlDbType.SmallInt, 2);
		x.Parameters.Add("LuogoNascita", SqlDbType.VarChar, 30);
		x.Parameters.Add("DistrettoP", SqlDbType.VarChar, 3);
		x.Parameters.Add("Tessera", SqlDbType.VarChar, 40);
		x.Parameters.Add("GradoParentela", SqlDbType.VarChar, 20);
		x.Parameters.Add("StatoCivile", SqlDbType.VarChar, 20);
		x.Parameters.Add("Professione", SqlDbType.VarChar, 25);
		x.Parameters.Add("Istruzione", SqlDbType.VarChar, 20);
		// The Bit parameters are read back with Convert.ToBoolean wherever the column is not
		// DBNull.
		x.Parameters.Add("CapoFamAss", SqlDbType.Bit, 2);
		x.Parameters.Add("DInDeam", SqlDbType.DateTime, 16);
		x.Parameters.Add("DFinDeam", SqlDbType.DateTime, 16);
		x.Parameters.Add("Tel", SqlDbType.VarChar, 50);
		x.Parameters.Add("Gravida", SqlDbType.Bit, 2);
		x.Parameters.Add("GravidaDal", SqlDbType.DateTime, 16);
		x.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		x.Parameters.Add("PrivacySegretaria", SqlDbType.Bit, 2);
		x.Parameters.Add("PrivacyAssociato", SqlDbType.Bit, 2);
		x.Parameters.Add("Liberatoria", SqlDbType.Bit, 2);
		x.Parameters.Add("EspiantoOrgani", SqlDbType.Bit, 2);
		x.Parameters.Add("AccanimentoTerapeutico", SqlDbType.Bit, 2);
		x.Parameters.Add("PrimaGravidanza", SqlDbType.Bit, 2);
		x.Parameters.Add("CausaDecesso", SqlDbType.VarChar, 50);
		x.Parameters.Add("CAP", SqlDbType.VarChar, 6);
		x.Parameters.Add("CodiceOLD", SqlDbType.Int, 4);
		x.Parameters.Add("TipoAssistito", SqlDbType.VarChar, 10);
		x.Parameters.Add("CodiceIstituzioneCompetente", SqlDbType.VarChar, 255);
		x.Parameters.Add("StatoEstero", SqlDbType.VarChar, 10);
		x.Parameters.Add("NumeroIdentificazionePersonale", SqlDbType.VarChar, 255);
		x.Parameters.Add("NumeroIdentificazioneTessera", SqlDbType.VarChar, 255);
		x.Parameters.Add("DataScadenzaTessera", SqlDbType.DateTime, 16);
		x.Parameters.Add("TesseraSASN", SqlDbType.VarChar, 255);
		x.Parameters.Add("SocietaNavigazione", SqlDbType.VarChar, 255);

		// Every item value goes through database.CheckNull with the same second argument, and that
		// covers the key columns too.
		x.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		x.Parameters["Tipologia"].Value = database.CheckNull(item.tipologia, "-1232356");
		x.Parameters["Regione"].Value = database.CheckNull(item.regione, "-1232356");
		x.Parameters["ASL"].Value = database.CheckNull(item.asl, "-1232356");
		x.Parameters["Distretto"].Value = database.CheckNull(item.distretto, "-1232356");
		x.Parameters["FF"].Value = database.CheckNull(item.ff, "-1232356");
		x.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
		x.Parameters["Cognome"].Value = database.CheckNull(item.cognome, "-1232356");
		x.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
		x.Parameters["Età"].Value = database.CheckNull(item.età, "-1232356");
		x.Parameters["Indirizzo"].Value = database.CheckNull(item.indirizzo, "-1232356");
		x.Parameters["Sesso"].Value = database.CheckNull(item.sesso, "-1232356");
		x.Parameters["Residenza"].Value = database.CheckNull(item.residenza, "-1232356");
		x.Parameters["ASLa"].Value = database.CheckNull(item.asla, "-1232356");
		x.Parameters["CodiceMedico"].Value = database.CheckNull(item.codicemedico, "-1232356");
		x.Parameters["Datainizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		x.Parameters["Datafine"].Value = database.CheckNull(item.datafine, "-1232356");
		x.Parameters["Numeromesi"].Value = database.CheckNull(item.numeromesi, "-1232356");
		x.Parameters["Importoaddebito"].Value = database.CheckNull(item.importoaddebito, "-1232356");
		x.Parameters["Spazio"].Value = database.CheckNull(item.spazio, "-1232356");
		x.Parameters["Datanascita"].Value = database.CheckNull(item.datanascita, "-1232356");
		x.Parameters["Importo"].Value = database.CheckNull(item.importo, "-1232356");
		x.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
		x.Parameters["Cessato"].Value = database.CheckNull(item.cessato, "-1232356");
		x.Parameters["Deceduto"].Value = database.CheckNull(item.deceduto, "-1232356");
		x.Parameters["Trasferito"].Value = database.CheckNull(item.trasferito, "-1232356");
		x.Parameters["LuogoNascita"].Value = database.CheckNull(item.luogonascita, "-1232356");
		x.Parameters["DistrettoP"].Value = database.CheckNull(item.distrettop, "-1232356");
		x.Parameters["Tessera"].Value = database.CheckNull(item.tessera, "-1232356");
		x.Parameters["GradoParentela"].Value = database.CheckNull(item.gradoparentela, "-1232356");
		x.Parameters["StatoCivile"].Value = database.CheckNull(item.statocivile, "-1232356");
		x.Parameters["Professione"].Value = database.CheckNull(item.professione, "-1232356");
		x.Parameters["Istruzione"].Value = database.CheckNull(item.istruzione, "-1232356");
		x.Parameters["CapoFamAss"].Value = database.CheckNull(item.capofamass, "-1232356");
		x.Parameters["DInDeam"].Value = database.CheckNull(item.dindeam, "-1232356");
		x.Parameters["DFinDeam"].Value = database.CheckNull(item.dfindeam, "-1232356");
		x.Parameters["Tel"].Value = database.CheckNull(item.tel, "-1232356");
		x.Parameters["Gravida"].Value = database.CheckNull(item.gravida, "-1232356");
		x.Parameters["GravidaDal"].Value = database.CheckNull(item.gravidadal, "-1232356");
		// USER_UPDATE ignores item and records Global.CodiceMedicoLogin, the code of whoever is
		// logged in at save time.
		x.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		x.Parameters["PrivacySegretaria"].Value = database.CheckNull(item.privacysegretaria, "-1232356");
		x.Parameters["PrivacyAssociato"].Value = database.CheckNull(item.privacyassociato, "-1232356");
		x.Parameters["Liberatoria"].Value = database.CheckNull(item.liberatoria, "-1232356");
		x.Parameters["EspiantoOrgani"].Value = database.CheckNull(item.espiantoorgani, "-1232356");
		x.Parameters["AccanimentoTerapeutico"].Value = database.CheckNull(item.accanimentoterapeutico, "-1232356");
		x.Parameters["PrimaGravidanza"].Value = database.CheckNull(item.primagravidanza, "-1232356");
		x.Parameters["CausaDecesso"].Value = database.CheckNull(item.causadecesso, "-1232356");
		x.Parameters["CAP"].Value = database.CheckNull(item.cap, "-1232356");
		x.Parameters["CodiceOLD"].Value = database.CheckNull(item.codiceold, "-1232356");
		x.Parameters["TipoAssistito"].Value = database.CheckNull(item.tipoassistito, "-1232356");
		x.Parameters["CodiceIstituzioneCompetente"].Value = database.CheckNull(item.codiceistituzionecompetente, "-1232356");
		x.Parameters["StatoEstero"].Value = database.CheckNull(item.statoestero, "-1232356");
		x.Parameters["NumeroIdentificazionePersonale"].Value = database.CheckNull(item.numeroidentificazionepersonale, "-1232356");
		x.Parameters["NumeroIdentificazioneTessera"].Value = database.CheckNull(item.numeroidentificazionetessera, "-1232356");
		x.Parameters["DataScadenzaTessera"].Value = database.CheckNull(item.datascadenzatessera, "-1232356");
		x.Parameters["TesseraSASN"].Value = database.CheckNull(item.tesserasasn, "-1232356");
		x.Parameters["SocietaNavigazione"].Value = database.CheckNull(item.societanavigazione, "-1232356");

		// The boolean result is what base_Salva returns to its caller.
		return database.Execute(ref x) != 0;
	}
	
	/// <summary>
	/// Overwrites every non-key column of the row whose Codice and Tipologia match item; returns
	/// false when database.Execute gives zero, for example when the row was deleted after
	/// base_Salva looked it up.
	/// </summary>
	Boolean modifica(dati_pazienti item)
	{
		// Codice and Tipologia appear only in the WHERE clause, so the key of an existing row is
		// never changed here. TIME_UPDATE and TIME_SINC are both reset to the server time on each
		// update.
		SqlCommand x = new SqlCommand(@"update [Anagrafica Pazienti] SET 
				[Regione] = @Regione, [ASL] = @ASL, [Distretto] = @Distretto, [FF] = @FF, [CF] = @CF, [Cognome] = @Cognome, [Nome] = @Nome, [Età] = @Età, [Indirizzo] = @Indirizzo, [Sesso] = @Sesso, [Residenza] = @Residenza, [ASLa] = @ASLa, [CodiceMedico] = @CodiceMedico, [Datainizio] = @Datainizio, [Datafine] = @Datafine, [Numeromesi] = @Numeromesi, [Importoaddebito] = @Importoaddebito, [Spazio] = @Spazio, [Datanascita] = @Datanascita, [Importo] = @Importo, [Note] = @Note, [Cessato] = @Cessato, [Deceduto] = @Deceduto, [Trasferito] = @Trasferito, [LuogoNascita] = @LuogoNascita, [DistrettoP] = @DistrettoP, [Tessera] = @Tessera, [GradoParentela] = @GradoParentela, [StatoCivile] = @StatoCivile, [Professione] = @Professione, [Istruzione] = @Istruzione, [CapoFamAss] = @CapoFamAss, [DInDeam] = @DInDeam, [DFinDeam] = @DFinDeam, [Tel] = @Tel, [Gravida] = @Gravida, [GravidaDal] = @GravidaDal, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [PrivacySegretaria] = @PrivacySegretaria, [PrivacyAssociato] = @PrivacyAssociato, [Liberatoria] = @Liberatoria, [EspiantoOrgani] = @EspiantoOrgani, [AccanimentoTerapeutico] = @AccanimentoTerapeutico, [PrimaGravidanza] = @PrimaGravidanza, [CausaDecesso] = @CausaDecesso, [CAP] = @CAP, [CodiceOLD] = @CodiceOLD, [TipoAssistito] = @TipoAssistito, [CodiceIstituzioneCompetente] = @CodiceIstituzioneCompetente, [StatoEstero] = @StatoEstero, [NumeroIdentificazionePersonale] = @NumeroIdentificazionePersonale, [NumeroIdentificazioneTessera] = @NumeroIdentificazioneTessera, [DataScadenzaTessera] = @DataScadenzaTessera, [TesseraSASN] = @TesseraSASN, [SocietaNavigazione] = @SocietaNavigazione, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Tipologia] = @Tipologia");
		// The parameter list matches inserisci's entry for entry; a type or size changed in one
		// command should be changed in the other as well.
		x.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		x.Parameters.Add("Tipologia", SqlDbType.VarChar, 3);
		x.Parameters.Add("Regione", SqlDbType.VarChar, 3);
		x.Parameters.Add("ASL", SqlDbType.VarChar, 3);
		x.Parameters.Add("Distretto", SqlDbType.VarChar, 3);
		x.Parameters.Add("FF", SqlDbType.VarChar, 16);
		x.Parameters.Add("CF", SqlDbType.VarChar, 16);
		x.Parameters.Add("Cognome", SqlDbType.VarChar, 70);
		x.Parameters.Add("Nome", SqlDbType.VarChar, 70);
		x.Parameters.Add("Età", SqlDbType.VarChar, 3);
		x.Parameters.Add("Indirizzo", SqlDbType.VarChar, 70);
		x.Parameters.Add("Sesso", SqlDbType.VarChar, 1);
		x.Parameters.Add("Residenza", SqlDbType.VarChar, 6);
		x.Parameters.Add("ASLa", SqlDbType.VarChar, 3);
		x.Parameters.Add("CodiceMedico", SqlDbType.VarChar, 6);
		x.Parameters.Add("Datainizio", SqlDbType.VarChar, 8);
		x.Parameters.Add("Datafine", SqlDbType.VarChar, 8);
		x.Parameters.Add("Numeromesi", SqlDbType.VarChar, 2);
		x.Parameters.Add("Importoaddebito", SqlDbType.VarChar, 9);
		x.Parameters.Add("Spazio", SqlDbType.VarChar, 5);
		x.Parameters.Add("Datanascita", SqlDbType.DateTime, 16);
		x.Parameters.Add("Importo", SqlDbType.Variant, 4);
		x.Parameters.Add("Note", SqlDbType.VarChar, Int32.MaxValue);
		x.Parameters.Add("Cessato", SqlDbType.SmallInt, 2);
		x.Parameters.Add("Deceduto", SqlDbType.SmallInt, 2);
		x.Parameters.Add("Trasferito", SqlDbType.SmallInt, 2);
		x.Parameters.Add("LuogoNascita", SqlDbType.VarChar, 30);
		x.Parameters.Add("DistrettoP", SqlDbType.VarChar, 3);
		x.Parameters.Add("Tessera", SqlDbType.VarChar, 40);
		x.Parameters.Add("GradoParentela", SqlDbType.VarChar, 20);
		x.Parameters.Add("StatoCivile", SqlDbType.VarChar, 20);
		x.Parameters.Add("Professione", SqlDbType.VarChar, 25);
		x.Parameters.Add("Istruzione", SqlDbType.VarChar, 20);
		x.Parameters.Add("CapoFamAss", SqlDbType.Bit, 2);
		x.Parameters.Add("DInDeam", SqlDbType.DateTime, 16);
		x.Parameters.Add("DFinDeam", SqlDbType.DateTime, 16);
		x.Parameters.Add("Tel", SqlDbType.VarChar, 50);
		x.Parameters.Add("Gravida", SqlDbType.Bit, 2);
		x.Parameters.Add("GravidaDal", SqlDbType.DateTime, 16);
		x.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		x.Parameters.Add("PrivacySegretaria", SqlDbType.Bit, 2);
		x.Parameters.Add("PrivacyAssociato", SqlDbType.Bit, 2);
		x.Parameters.Add("Liberatoria", SqlDbType.Bit, 2);
		x.Parameters.Add("EspiantoOrgani", SqlDbType.Bit, 2);
		x.Parameters.Add("AccanimentoTerapeutico", SqlDbType.Bit, 2);
		x.Parameters.Add("PrimaGravidanza", SqlDbType.Bit, 2);
		x.Parameters.Add("CausaDecesso", SqlDbType.VarChar, 50);
		x.Parameters.Add("CAP", SqlDbType.VarChar, 6);
		x.Parameters.Add("CodiceOLD", SqlDbType.Int, 4);
		x.Parameters.Add("TipoAssistito", SqlDbType.VarChar, 10);
		x.Parameters.Add("CodiceIstituzioneCompetente", SqlDbType.VarChar, 255);
		x.Parameters.Add("StatoEstero", SqlDbType.VarChar, 10);
		x.Parameters.Add("NumeroIdentificazionePersonale", SqlDbType.VarChar, 255);
		x.Parameters.Add("NumeroIdentificazioneTessera", SqlDbType.VarChar, 255);
		x.Parameters.Add("DataScadenzaTessera", SqlDbType.DateTime, 16);
		x.Parameters.Add("TesseraSASN", SqlDbType.VarChar, 255);
		x.Parameters.Add("SocietaNavigazione", SqlDbType.VarChar, 255);

		// Values pass through database.CheckNull with the same second argument as in inserisci.
		// A column added to both commands needs its null handling chosen
		// separately in each.
		x.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		x.Parameters["Tipologia"].Value = database.CheckNull(item.tipologia, "-1232356");
		x.Parameters["Regione"].Value = database.CheckNull(item.regione, "-1232356");
		x.Parameters["ASL"].Value = database.CheckNull(item.asl, "-1232356");
		x.Parameters["Distretto"].Value = database.CheckNull(item.distretto, "-1232356");
		x.Parameters["FF"].Value = database.CheckNull(item.ff, "-1232356");
		x.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
		x.Parameters["Cognome"].Value = database.CheckNull(item.cognome, "-1232356");
		x.Parameters["Nome"].Value = database.CheckNull(item.nome, "-1232356");
		x.Parameters["Età"].Value = database.CheckNull(item.età, "-1232356");
		x.Parameters["Indirizzo"].Value = database.CheckNull(item.indirizzo, "-1232356");
		x.Parameters["Sesso"].Value = database.CheckNull(item.sesso, "-1232356");
		x.Parameters["Residenza"].Value = database.CheckNull(item.residenza, "-1232356");
		x.Parameters["ASLa"].Value = database.CheckNull(item.asla, "-1232356");
		x.Parameters["CodiceMedico"].Value = database.CheckNull(item.codicemedico, "-1232356");
		x.Parameters["Datainizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		x.Parameters["Datafine"].Value = database.CheckNull(item.datafine, "-1232356");
		x.Parameters["Numeromesi"].Value = database.CheckNull(item.numeromesi, "-1232356");
		x.Parameters["Importoaddebito"].Value = database.CheckNull(item.importoaddebito, "-1232356");
		x.Parameters["Spazio"].Value = database.CheckNull(item.spazio, "-1232356");
		x.Parameters["Datanascita"].Value = database.CheckNull(item.datanascita, "-1232356");
		x.Parameters["Importo"].Value = database.CheckNull(item.importo, "-1232356");
		x.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
		x.Parameters["Cessato"].Value = database.CheckNull(item.cessato, "-1232356");
		x.Parameters["Deceduto"].Value = database.CheckNull(item.deceduto, "-1232356");
		x.Parameters["Trasferito"].Value = database.CheckNull(item.trasferito, "-1232356");
		x.Parameters["LuogoNascita"].Value = database.CheckNull(item.luogonascita, "-1232356");
		x.Parameters["DistrettoP"].Value = database.CheckNull(item.distrettop, "-1232356");
		x.Parameters["Tessera"].Value = database.CheckNull(item.tessera, "-1232356");
		x.Parameters["GradoParentela"].Value = database.CheckNull(item.gradoparentela, "-1232356");
		x.Parameters["StatoCivile"].Value = database.CheckNull(item.statocivile, "-1232356");
		x.Parameters["Professione"].Value = database.CheckNull(item.professione, "-1232356");
		x.Parameters["Istruzione"].Value = database.CheckNull(item.istruzione, "-1232356");
		x.Parameters["CapoFamAss"].Value = database.CheckNull(item.capofamass, "-1232356");
		x.Parameters["DInDeam"].Value = database.CheckNull(item.dindeam, "-1232356");
		x.Parameters["DFinDeam"].Value = database.CheckNull(item.dfindeam, "-1232356");
		x.Parameters["Tel"].Value = database.CheckNull(item.tel, "-1232356");
		x.Parameters["Gravida"].Value = database.CheckNull(item.gravida, "-1232356");
		x.Parameters["GravidaDal"].Value = database.CheckNull(item.gravidadal, "-1232356");
		// Each update replaces USER_UPDATE with the current login code, whoever wrote the row
		// before.
		x.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		x.Parameters["PrivacySegretaria"].Value = database.CheckNull(item.privacysegretaria, "-1232356");
		x.Parameters["PrivacyAssociato"].Value = database.CheckNull(item.privacyassociato, "-1232356");
		x.Parameters["Liberatoria"].Value = database.CheckNull(item.liberatoria, "-1232356");
		x.Parameters["EspiantoOrgani"].Value = database.CheckNull(item.espiantoorgani, "-1232356");
		x.Parameters["AccanimentoTerapeutico"].Value = database.CheckNull(item.accanimentoterapeutico, "-1232356");
		x.Parameters["PrimaGravidanza"].Value = database.CheckNull(item.primagravidanza, "-1232356");
		x.Parameters["CausaDecesso"].Value = database.CheckNull(item.causadecesso, "-1232356");
		x.Parameters["CAP"].Value = database.CheckNull(item.cap, "-1232356");
		x.Parameters["CodiceOLD"].Value = database.CheckNull(item.codiceold, "-1232356");
		x.Parameters["TipoAssistito"].Value = database.CheckNull(item.tipoassistito, "-1232356");
		x.Parameters["CodiceIstituzioneCompetente"].Value = database.CheckNull(item.codiceistituzionecompetente, "-1232356");
		x.Parameters["StatoEstero"].Value = database.CheckNull(item.statoestero, "-1232356");
		x.Parameters["NumeroIdentificazionePersonale"].Value = database.CheckNull(item.numeroidentificazionepersonale, "-1232356");
		x.Parameters["NumeroIdentificazioneTessera"].Value = database.CheckNull(item.numeroidentificazionetessera, "-1232356");
		x.Parameters["DataScadenzaTessera"].Value = database.CheckNull(item.datascadenzatessera, "-1232356");
		x.Parameters["TesseraSASN"].Value = database.CheckNull(item.tesserasasn, "-1232356");
		x.Parameters["SocietaNavigazione"].Value = database.CheckNull(item.societanavigazione, "-1232356");

		// Same return rule as inserisci: a nonzero value from database.Execute means success.
		return database.Execute(ref x) != 0;
	}
	
	/// <summary>
	/// Builds a dati_pazienti from one row of a select * on the patient table; a column name that
	/// is missing from the row makes the DataRow indexer throw.
	/// </summary>
	dati_pazienti drToDataField(DataRow dr)
	{
			dati_pazienti resultItem = new dati_pazienti();
			// Text columns use ToString, and DBNull.ToString() gives "", so a NULL text column
			// becomes an empty string, never null.
			resultItem.codice = dr["Codice"].ToString();
			resultItem.tipologia = dr["Tipologia"].ToString();
			resultItem.regione = dr["Regione"].ToString();
			resultItem.asl = dr["ASL"].ToString();
			resultItem.distretto = dr["Distretto"].ToString();
			resultItem.ff = dr["FF"].ToString();
			resultItem.cf = dr["CF"].ToString();
			resultItem.cognome = dr["Cognome"].ToString();
			resultItem.nome = dr["Nome"].ToString();
			resultItem.età = dr["Età"].ToString();
			resultItem.indirizzo = dr["Indirizzo"].ToString();
			resultItem.sesso = dr["Sesso"].ToString();
			resultItem.residenza = dr["Residenza"].ToString();
			resultItem.asla = dr["ASLa"].ToString();
			resultItem.codicemedico = dr["CodiceMedico"].ToString();
			// These date-like fields are copied as the strings stored in the table, with no
			// parsing.
			resultItem.datainizio = dr["Datainizio"].ToString();
			resultItem.datafine = dr["Datafine"].ToString();
			resultItem.numeromesi = dr["Numeromesi"].ToString();
			resultItem.importoaddebito = dr["Importoaddebito"].ToString();
			resultItem.spazio = dr["Spazio"].ToString();
			// Typed fields are set only when the column is not DBNull; for a NULL the field keeps
			// whatever value a new dati_pazienti gives it.
			if(dr["Datanascita"] != System.DBNull.Value)
			{
			   resultItem.datanascita =  Convert.ToDateTime(dr["Datanascita"]);
			}
			if(dr["Importo"] != System.DBNull.Value)
			{
			   // Convert.ToSingle turns whatever numeric type the server returns for Importo into
			   // a float.
			   resultItem.importo =  Convert.ToSingle(dr["Importo"]);
			}
			resultItem.note = dr["Note"].ToString();
			if(dr["Cessato"] != System.DBNull.Value)
			{
			   resultItem.cessato =  Convert.ToInt16(dr["Cessato"]);
			}
			if(dr["Deceduto"] != System.DBNull.Value)
			{
			   resultItem.deceduto =  Convert.ToInt16(dr["Deceduto"]);
			}
			if(dr["Trasferito"] != System.DBNull.Value)
			{
			   resultItem.trasferito =  Convert.ToInt16(dr["Trasferito"]);
			}
			resultItem.luogonascita = dr["LuogoNascita"].ToString();
			resultItem.distrettop = dr["DistrettoP"].ToString();
			resultItem.tessera = dr["Tessera"].ToString();
			resultItem.gradoparentela = dr["GradoParentela"].ToString();
			resultItem.statocivile = dr["StatoCivile"].ToString();
			resultItem.professione = dr["Professione"].ToString();
			resultItem.istruzione = dr["Istruzione"].ToString();
			if(dr["CapoFamAss"] != System.DBNull.Value)
			{
			   // Convert.ToBoolean maps a bit column to true or false; with the DBNull guard, a
			   // NULL flag leaves the field at its default.
			   resultItem.capofamass =  Convert.ToBoolean(dr["CapoFamAss"]);
			}
			if(dr["DInDeam"] != System.DBNull.Value)
			{
			   resultItem.dindeam =  Convert.ToDateTime(dr["DInDeam"]);
			}
			if(dr["DFinDeam"] != System.DBNull.Value)
			{
			   resultItem.dfindeam =  Convert.ToDateTime(dr["DFinDeam"]);
			}
			resultItem.tel = dr["Tel"].ToString();
			if(dr["Gravida"] != System.DBNull.Value)
			{
			   resultItem.gravida =  Convert.ToBoolean(dr["Gravida"]);
			}
			if(dr["GravidaDal"] != System.DBNull.Value)
			{
			   resultItem.gravidadal =  Convert.ToDateTime(dr["GravidaDal"]);
			}
			if(dr["PrivacySegretaria"] != System.DBNull.Value)
			{
			   resultItem.privacysegretaria =  Convert.ToBoolean(dr["PrivacySegretaria"]);
			}
			if(dr["PrivacyAssociato"] != System.DBNull.Value)
			{
			   resultItem.privacyassociato =  Convert.ToBoolean(dr["PrivacyAssociato"]);
			}
			if(dr["Liberatoria"] != System.DBNull.Value)
			{
			   resultItem.liberatoria =  Convert.ToBoolean(dr["Liberatoria"]);
			}
			if(dr["EspiantoOrgani"] != System.DBNull.Value)
			{
			   resultItem.espiantoorgani =  Convert.ToBoolean(dr["EspiantoOrgani"]);
			}
			if(dr["AccanimentoTerapeutico"] != System.DBNull.Value)
			{
			   resultItem.accanimentoterapeutico =  Convert.ToBoolean(dr["AccanimentoTerapeutico"]);
			}
			if(dr["PrimaGravidanza"] != System.DBNull.Value)
			{
			   resultItem.primagravidanza =  Convert.ToBoolean(dr["PrimaGravidanza"]);
			}
			resultItem.causadecesso = dr["CausaDecesso"].ToString();
			resultItem.cap = dr["CAP"].ToString();
			if(dr["CodiceOLD"] != System.DBNull.Value)
			{
			   // CodiceOLD is read as a 32-bit integer, matching the Int parameter used when
			   // writing.
			   resultItem.codiceold =  Convert.ToInt32(dr["CodiceOLD"]);
			}
			resultItem.tipoassistito = dr["TipoAssistito"].ToString();
			resultItem.codiceistituzionecompetente = dr["CodiceIstituzioneCompetente"].ToString();
			resultItem.statoestero = dr["StatoEstero"].ToString();
			resultItem.numeroidentificazionepersonale = dr["NumeroIdentificazionePersonale"].ToString();
			resultItem.numeroidentificazionetessera = dr["NumeroIdentificazioneTessera"].ToString();
			if(dr["DataScadenzaTessera"] != System.DBNull.Value)
			{
			   resultItem.datascadenzatessera =  Convert.ToDateTime(dr["DataScadenzaTessera"]);
			}
			resultItem.tesserasasn = dr["TesseraSASN"].ToString();
			resultItem.societanavigazione = dr["SocietaNavigazione"].ToString();
		
			// TIME_UPDATE, USER_UPDATE and TIME_SINC are not copied onto the object, so a later
			// save sets them again through GETDATE() and the login code.
			return resultItem;
	}
	
	
	/// <summary>
	/// Saves item by insert or update depending on whether its key already exists, and returns
	/// false without touching the database when item.IsValid() fails.
	/// </summary>
	protected Boolean base_Salva(dati_pazienti item)
	{
		// Validation runs before any query, so an invalid item costs no round trip.
		if (!item.IsValid())
			return false;
			
		// The lookup runs its own query before the write, so one save is two separate commands: a
		// select, then an insert or an update.
		if (base_getItem(item.codice, item.tipologia) == null)
		{
			// No row has this Codice and Tipologia yet, so a new row is inserted.
			return inserisci(item);
		}
		else
		{
			// A row with this key exists, so every non-key column is overwritten with the values
			// in item.
			return modifica(item);
		}

	}
	
}
