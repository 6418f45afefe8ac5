/*
 * Stores prescription records in the SQL table Prescrizioni and turns its rows back into
 * dati_Prescrizioni objects, with UID as the key for every operation. Reads build a parameterized
 * select, run it through database.getDataTableFromCmd and map each DataRow with drToDataField.
 * base_Salva validates an item, then looks up its UID with base_getItem to choose between the
 * private inserisci and modifica, which bind the same parameters to the same columns. On every
 * write the server sets TIME_UPDATE and TIME_SINC with GETDATE(), and USER_UPDATE is taken from
 * Global.CodiceMedicoLogin rather than from the item.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Abstract, with protected base_ methods, so the table is reached through a derived class that
/// exposes its own public API.
/// </summary>
public abstract class PrescrizioniBase
{
	/// <summary>
	/// Removes the row with the given UID. The result is true only when database.Execute returns a
	/// value other than zero.
	/// </summary>
	protected bool base_elimina(Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [Prescrizioni] 
				WHERE [UID] = @UID");

		// UID is bound as a typed UniqueIdentifier parameter, so the Guid is never formatted into
		// the SQL text.
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;


		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Returns the row with this UID as a mapped object, or null when no row has it; base_Salva
	/// relies on that null to choose between insert and update.
	/// </summary>
	protected dati_Prescrizioni base_getItem(Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [Prescrizioni] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;


		DataTable dtItem = database.getDataTableFromCmd(ref cmd);
		dati_Prescrizioni item = null;
		// Only the first row is mapped. Any further rows with the same UID are ignored.
		if (dtItem.Rows.Count > 0) {
			item = drToDataField(dtItem.Rows[0]);
		}
		return item;
	}

	/// <summary>
	/// Lists prescriptions whose Codice equals codice. A null, empty or "-1" value means no
	/// filter, so every row comes back. The method never returns null; when nothing matches, the
	/// list is empty.
	/// </summary>
	protected List<dati_Prescrizioni> base_getList(string codice)
	{
		// The constant WHERE 1=1 lets the optional filter below start with AND whether or not it
		// is added.
		SqlCommand cmd = new SqlCommand(@"select * from [Prescrizioni] 
				WHERE 1=1 ");




		// The null test comes first, so ToString is never called on null. For example, "" and "-1"
		// skip the filter, while "V001" adds it.
		if ((codice != null) && (codice.ToString() != "") && (codice.ToString() != "-1")) {
			// This is an exact match, so searching "12" does not find a code such as "A123".
			cmd.CommandText += " AND [Prescrizioni].Codice = @codice";
			// The size 16 matches the Codice parameter used by inserisci and modifica.
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}


		DataTable dt = database.getDataTableFromCmd(ref cmd);

		// The list is created before the loop, so an empty result gives an empty list rather than
		// null.
		List<dati_Prescrizioni> items = new List<dati_Prescrizioni>();

		foreach (DataRow dr in dt.Rows) {
			items.Add(drToDataField(dr));
		}


		return items;
	}


	/// <summary>
	/// Writes a new row from item. It is reached only through base_Salva after base_getItem found
	/// no row with item.uid.
	/// </summary>
	private bool inserisci(dati_Prescrizioni item)
	{
		// The column list and the VALUES list must stay aligned position by position. Forty
		// columns take 38 bound parameters plus two GETDATE() calls, for TIME_UPDATE and
		// TIME_SINC, so both timestamps come from the database server clock.
		SqlCommand cmd = new SqlCommand(@"insert into [Prescrizioni] ([Pr], [Codice], [Data], [Suggerita], [Integrativa], [Ricovero], [Altre], [Reddito], [Esenzione], [Quantità], [TipoPresc], [CodPresc], [Descrizione], [Diagnosi], [Dosaggio], [Classe], [FlagStampa], [Esito], [Ricetta], [Prezzo], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [Urgenza], [CodBarreUno], [CodBarreDue], [protocolloSAC], [dataAccoglienza], [CodiceExtra], [NotaAIFA], [MotPrescr], [UID], [TipoAccesso], [CodATC], [CodFormato], [CodPAtt], [AggiuntivoUno], [AggiuntivoDue], [AggiuntivoTre], [TIME_SINC])
				  VALUES (@Pr, @Codice, @Data, @Suggerita, @Integrativa, @Ricovero, @Altre, @Reddito, @Esenzione, @Quantità, @TipoPresc, @CodPresc, @Descrizione, @Diagnosi, @Dosaggio, @Classe, @FlagStampa, @Esito, @Ricetta, @Prezzo, @MedPresc, GETDATE(), @USER_UPDATE, @Urgenza, @CodBarreUno, @CodBarreDue, @protocolloSAC, @dataAccoglienza, @CodiceExtra, @NotaAIFA, @MotPrescr, @UID, @TipoAccesso, @CodATC, @CodFormato, @CodPAtt, @AggiuntivoUno, @AggiuntivoDue, @AggiuntivoTre, GETDATE())");


		// Sizes and types here must match the parameter set in modifica, because both methods
		// write the same columns from the same object.
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Suggerita", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Integrativa", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Ricovero", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Altre", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Reddito", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Esenzione", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("Quantità", SqlDbType.Int, 4);
		cmd.Parameters.Add("TipoPresc", SqlDbType.VarChar, 1);
		cmd.Parameters.Add("CodPresc", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Diagnosi", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Dosaggio", SqlDbType.VarChar, 100);
		cmd.Parameters.Add("Classe", SqlDbType.VarChar, 3);
		cmd.Parameters.Add("FlagStampa", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Esito", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("Ricetta", SqlDbType.Int, 4);
		cmd.Parameters.Add("Prezzo", SqlDbType.Float, 8);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Urgenza", SqlDbType.VarChar, 1);
		cmd.Parameters.Add("CodBarreUno", SqlDbType.VarChar, 5);
		cmd.Parameters.Add("CodBarreDue", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("protocolloSAC", SqlDbType.VarChar, 23);
		cmd.Parameters.Add("dataAccoglienza", SqlDbType.DateTime, 16);
		// CodiceExtra, MotPrescr and AggiuntivoTre get int.MaxValue as their size, while the other
		// text columns get fixed lengths.
		cmd.Parameters.Add("CodiceExtra", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("NotaAIFA", SqlDbType.VarChar, 30);
		cmd.Parameters.Add("MotPrescr", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("TipoAccesso", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("CodATC", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("CodFormato", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("CodPAtt", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("AggiuntivoUno", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("AggiuntivoDue", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("AggiuntivoTre", SqlDbType.VarChar, int.MaxValue);

		// On insert, as in modifica, every field except USER_UPDATE goes through
		// database.CheckNull. A change to how one path prepares its values affects only that
		// path.
		cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["Suggerita"].Value = database.CheckNull(item.suggerita, "-1232356");
		cmd.Parameters["Integrativa"].Value = database.CheckNull(item.integrativa, "-1232356");
		cmd.Parameters["Ricovero"].Value = database.CheckNull(item.ricovero, "-1232356");
		cmd.Parameters["Altre"].Value = database.CheckNull(item.altre, "-1232356");
		cmd.Parameters["Reddito"].Value = database.CheckNull(item.reddito, "-1232356");
		cmd.Parameters["Esenzione"].Value = database.CheckNull(item.esenzione, "-1232356");
		cmd.Parameters["Quantità"].Value = database.CheckNull(item.quantità, "-1232356");
		cmd.Parameters["TipoPresc"].Value = database.CheckNull(item.tipopresc, "-1232356");
		cmd.Parameters["CodPresc"].Value = database.CheckNull(item.codpresc, "-1232356");
		cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
		cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmd.Parameters["Dosaggio"].Value = database.CheckNull(item.dosaggio, "-1232356");
		cmd.Parameters["Classe"].Value = database.CheckNull(item.classe, "-1232356");
		cmd.Parameters["FlagStampa"].Value = database.CheckNull(item.flagstampa, "-1232356");
		cmd.Parameters["Esito"].Value = database.CheckNull(item.esito, "-1232356");
		cmd.Parameters["Ricetta"].Value = database.CheckNull(item.ricetta, "-1232356");
		cmd.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		// The item carries no user field, so the author of the change is always the current login
		// code.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["Urgenza"].Value = database.CheckNull(item.urgenza, "-1232356");
		cmd.Parameters["CodBarreUno"].Value = database.CheckNull(item.codbarreuno, "-1232356");
		cmd.Parameters["CodBarreDue"].Value = database.CheckNull(item.codbarredue, "-1232356");
		cmd.Parameters["protocolloSAC"].Value = database.CheckNull(item.protocollosac, "-1232356");
		cmd.Parameters["dataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza, "-1232356");
		cmd.Parameters["CodiceExtra"].Value = database.CheckNull(item.codiceextra, "-1232356");
		cmd.Parameters["NotaAIFA"].Value = database.CheckNull(item.notaaifa, "-1232356");
		cmd.Parameters["MotPrescr"].Value = database.CheckNull(item.motprescr, "-1232356");
		// On insert the UID is taken from the item, so the caller must have assigned it;
		// base_IsValid rejects Guid.Empty.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["TipoAccesso"].Value = database.CheckNull(item.tipoaccesso, "-1232356");
		cmd.Parameters["CodATC"].Value = database.CheckNull(item.codatc, "-1232356");
		cmd.Parameters["CodFormato"].Value = database.CheckNull(item.codformato, "-1232356");
		cmd.Parameters["CodPAtt"].Value = database.CheckNull(item.codpatt, "-1232356");
		cmd.Parameters["AggiuntivoUno"].Value = database.CheckNull(item.aggiuntivouno, "-1232356");
		cmd.Parameters["AggiuntivoDue"].Value = database.CheckNull(item.aggiuntivodue, "-1232356");
		cmd.Parameters["AggiuntivoTre"].Value = database.CheckNull(item.aggiuntivotre, "-1232356");


		// Gives true when database.Execute returns a value other than zero, and false otherwise.
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Overwrites the existing row whose UID equals item.uid. It is reached only through base_Salva
	/// after base_getItem found that row.
	/// </summary>
	private bool modifica(dati_Prescrizioni item)
	{
		// Every column except UID is rewritten, and UID appears only in the WHERE clause, so an
		// update can never change a record's key. TIME_SINC is refreshed here too, just as on
		// insert.
		SqlCommand cmd = new SqlCommand(@"update [Prescrizioni] SET 
				[Pr] = @Pr, [Codice] = @Codice, [Data] = @Data, [Suggerita] = @Suggerita, [Integrativa] = @Integrativa, [Ricovero] = @Ricovero, [Altre] = @Altre, [Reddito] = @Reddito, [Esenzione] = @Esenzione, [Quantità] = @Quantità, [TipoPresc] = @TipoPresc, [CodPresc] = @CodPresc, [Descrizione] = @Descrizione, [Diagnosi] = @Diagnosi, [Dosaggio] = @Dosaggio, [Classe] = @Classe, [FlagStampa] = @FlagStampa, [Esito] = @Esito, [Ricetta] = @Ricetta, [Prezzo] = @Prezzo, [MedPresc] = @MedPresc, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Urgenza] = @Urgenza, [CodBarreUno] = @CodBarreUno, [CodBarreDue] = @CodBarreDue, [protocolloSAC] = @protocolloSAC, [dataAccoglienza] = @dataAccoglienza, [CodiceExtra] = @CodiceExtra, [NotaAIFA] = @NotaAIFA, [MotPrescr] = @MotPrescr, [TipoAccesso] = @TipoAccesso, [CodATC] = @CodATC, [CodFormato] = @CodFormato, [CodPAtt] = @CodPAtt, [AggiuntivoUno] = @AggiuntivoUno, [AggiuntivoDue] = @AggiuntivoDue, [AggiuntivoTre] = @AggiuntivoTre, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");


		// This parameter set repeats the one in inserisci. A column added to one method has to be
		// added to the other and to drToDataField.
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Suggerita", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Integrativa", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Ricovero", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Altre", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Reddito", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Esenzione", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("Quantità", SqlDbType.Int, 4);
		cmd.Parameters.Add("TipoPresc", SqlDbType.VarChar, 1);
		cmd.Parameters.Add("CodPresc", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Diagnosi", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Dosaggio", SqlDbType.VarChar, 100);
		cmd.Parameters.Add("Classe", SqlDbType.VarChar, 3);
		cmd.Parameters.Add("FlagStampa", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Esito", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("Ricetta", SqlDbType.Int, 4);
		cmd.Parameters.Add("Prezzo", SqlDbType.Float, 8);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Urgenza", SqlDbType.VarChar, 1);
		cmd.Parameters.Add("CodBarreUno", SqlDbType.VarChar, 5);
		cmd.Parameters.Add("CodBarreDue", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("protocolloSAC", SqlDbType.VarChar, 23);
		cmd.Parameters.Add("dataAccoglienza", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("CodiceExtra", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("NotaAIFA", SqlDbType.VarChar, 30);
		cmd.Parameters.Add("MotPrescr", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("TipoAccesso", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("CodATC", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("CodFormato", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("CodPAtt", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("AggiuntivoUno", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("AggiuntivoDue", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("AggiuntivoTre", SqlDbType.VarChar, int.MaxValue);

		cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
		cmd.Parameters["Suggerita"].Value = database.CheckNull(item.suggerita, "-1232356");
		cmd.Parameters["Integrativa"].Value = database.CheckNull(item.integrativa, "-1232356");
		cmd.Parameters["Ricovero"].Value = database.CheckNull(item.ricovero, "-1232356");
		cmd.Parameters["Altre"].Value = database.CheckNull(item.altre, "-1232356");
		cmd.Parameters["Reddito"].Value = database.CheckNull(item.reddito, "-1232356");
		cmd.Parameters["Esenzione"].Value = database.CheckNull(item.esenzione, "-1232356");
		cmd.Parameters["Quantità"].Value = database.CheckNull(item.quantità, "-1232356");
		cmd.Parameters["TipoPresc"].Value = database.CheckNull(item.tipopresc, "-1232356");
		cmd.Parameters["CodPresc"].Value = database.CheckNull(item.codpresc, "-1232356");
		cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
		cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmd.Parameters["Dosaggio"].Value = database.CheckNull(item.dosaggio, "-1232356");
		cmd.Parameters["Classe"].Value = database.CheckNull(item.classe, "-1232356");
		cmd.Parameters["FlagStampa"].Value = database.CheckNull(item.flagstampa, "-1232356");
		cmd.Parameters["Esito"].Value = database.CheckNull(item.esito, "-1232356");
		cmd.Parameters["Ricetta"].Value = database.CheckNull(item.ricetta, "-1232356");
		cmd.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		// Like the insert path, this overwrites whoever last changed the row with the current
		// login code.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["Urgenza"].Value = database.CheckNull(item.urgenza, "-1232356");
		cmd.Parameters["CodBarreUno"].Value = database.CheckNull(item.codbarreuno, "-1232356");
		cmd.Parameters["CodBarreDue"].Value = database.CheckNull(item.codbarredue, "-1232356");
		cmd.Parameters["protocolloSAC"].Value = database.CheckNull(item.protocollosac, "-1232356");
		cmd.Parameters["dataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza, "-1232356");
		cmd.Parameters["CodiceExtra"].Value = database.CheckNull(item.codiceextra, "-1232356");
		cmd.Parameters["NotaAIFA"].Value = database.CheckNull(item.notaaifa, "-1232356");
		cmd.Parameters["MotPrescr"].Value = database.CheckNull(item.motprescr, "-1232356");
		// UID is bound here only to select the row in WHERE; it is not in the SET list.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["TipoAccesso"].Value = database.CheckNull(item.tipoaccesso, "-1232356");
		cmd.Parameters["CodATC"].Value = database.CheckNull(item.codatc, "-1232356");
		cmd.Parameters["CodFormato"].Value = database.CheckNull(item.codformato, "-1232356");
		cmd.Parameters["CodPAtt"].Value = database.CheckNull(item.codpatt, "-1232356");
		cmd.Parameters["AggiuntivoUno"].Value = database.CheckNull(item.aggiuntivouno, "-1232356");
		cmd.Parameters["AggiuntivoDue"].Value = database.CheckNull(item.aggiuntivodue, "-1232356");
		cmd.Parameters["AggiuntivoTre"].Value = database.CheckNull(item.aggiuntivotre, "-1232356");


		// When no row has the UID, nothing is updated. The result depends only on whether
		// database.Execute returns zero.
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Maps one row of Prescrizioni onto a new dati_Prescrizioni. Value-type columns are converted
	/// only when they are not DBNull, and text columns are always read through ToString.
	/// </summary>
	private dati_Prescrizioni drToDataField(DataRow dr)
	{
		dati_Prescrizioni item = new dati_Prescrizioni();
		// Convert.ToInt32 throws on DBNull.Value, so the check is required. A NULL Pr leaves pr at
		// 0, which base_IsValid treats as invalid.
		if (dr["Pr"] != DBNull.Value)
			item.pr = Convert.ToInt32(dr["Pr"]);

		// Text columns are not checked, because DBNull.ToString() returns an empty string. A NULL
		// Codice therefore comes back as "" and not as null.
		item.codice = dr["Codice"].ToString();
		// A NULL Data leaves data at DateTime's default, year 1, which base_IsValid also rejects.
		if (dr["Data"] != DBNull.Value)
			item.data = Convert.ToDateTime(dr["Data"]);

		// A NULL bit column reads as false, so NULL and a stored 0 cannot be told apart after
		// mapping.
		if (dr["Suggerita"] != DBNull.Value)
			item.suggerita = Convert.ToBoolean(dr["Suggerita"]);

		if (dr["Integrativa"] != DBNull.Value)
			item.integrativa = Convert.ToBoolean(dr["Integrativa"]);

		if (dr["Ricovero"] != DBNull.Value)
			item.ricovero = Convert.ToBoolean(dr["Ricovero"]);

		if (dr["Altre"] != DBNull.Value)
			item.altre = Convert.ToBoolean(dr["Altre"]);

		if (dr["Reddito"] != DBNull.Value)
			item.reddito = Convert.ToBoolean(dr["Reddito"]);

		item.esenzione = dr["Esenzione"].ToString();
		if (dr["Quantità"] != DBNull.Value)
			item.quantità = Convert.ToInt32(dr["Quantità"]);

		item.tipopresc = dr["TipoPresc"].ToString();
		item.codpresc = dr["CodPresc"].ToString();
		item.descrizione = dr["Descrizione"].ToString();
		item.diagnosi = dr["Diagnosi"].ToString();
		item.dosaggio = dr["Dosaggio"].ToString();
		item.classe = dr["Classe"].ToString();
		if (dr["FlagStampa"] != DBNull.Value)
			item.flagstampa = Convert.ToBoolean(dr["FlagStampa"]);

		item.esito = dr["Esito"].ToString();
		if (dr["Ricetta"] != DBNull.Value)
			item.ricetta = Convert.ToInt32(dr["Ricetta"]);

		// Prezzo is read as a double, matching the SqlDbType.Float parameter used on writes.
		if (dr["Prezzo"] != DBNull.Value)
			item.prezzo = Convert.ToDouble(dr["Prezzo"]);

		item.medpresc = dr["MedPresc"].ToString();
		item.urgenza = dr["Urgenza"].ToString();
		item.codbarreuno = dr["CodBarreUno"].ToString();
		item.codbarredue = dr["CodBarreDue"].ToString();
		item.protocollosac = dr["protocolloSAC"].ToString();
		// A NULL dataAccoglienza leaves the default DateTime, year 1. Unlike data, this field is
		// not checked by base_IsValid.
		if (dr["dataAccoglienza"] != DBNull.Value)
			item.dataaccoglienza = Convert.ToDateTime(dr["dataAccoglienza"]);

		item.codiceextra = dr["CodiceExtra"].ToString();
		item.notaaifa = dr["NotaAIFA"].ToString();
		item.motprescr = dr["MotPrescr"].ToString();
		// The value goes through text: Guid.ToString gives a format that Guid.Parse accepts. A
		// NULL UID leaves uid as Guid.Empty.
		if (dr["UID"] != DBNull.Value)
			item.uid = Guid.Parse(dr["UID"].ToString());

		item.tipoaccesso = dr["TipoAccesso"].ToString();
		item.codatc = dr["CodATC"].ToString();
		item.codformato = dr["CodFormato"].ToString();
		item.codpatt = dr["CodPAtt"].ToString();
		item.aggiuntivouno = dr["AggiuntivoUno"].ToString();
		item.aggiuntivodue = dr["AggiuntivoDue"].ToString();
		// TIME_UPDATE, USER_UPDATE and TIME_SINC are read by the select but not mapped, because
		// the object has no fields for them.
		item.aggiuntivotre = dr["AggiuntivoTre"].ToString();


		return item;
	}

	/// <summary>
	/// Saves item as an insert or an update, chosen by whether its UID already exists. It returns
	/// false if validation fails or if the chosen write returns zero.
	/// </summary>
	protected bool base_Salva(dati_Prescrizioni item)
	{
		// Validation runs before any database access. An invalid item returns the same false as a
		// failed write, so the caller cannot tell the two apart.
		if (!(item.IsValid()))
			return false;

		// This costs one extra select per save. For example, an item with a fresh Guid goes to
		// inserisci, and saving that same item again goes to modifica.
		if (base_getItem(item.uid) == null) {
			return inserisci(item);
		} else {
			return modifica(item);
		}
	}
}
