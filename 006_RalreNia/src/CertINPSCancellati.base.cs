/*
 * Reads and writes rows of the CertINPSCancellati SQL Server table through a record type whose
 * properties mirror most of its columns. Every method builds a parameterised SqlCommand and hands
 * it to the shared database helper, which runs it and returns either a DataTable or a numeric
 * result. Rows coming back become objects through drToDataField. base_Salva chooses between
 * inserting and updating by first looking the record up by its UID. UID is the key for lookup,
 * update, delete and that choice; Codice is used only as an optional list filter, and the second
 * class holds the fields plus a minimal validity check.
 */
using System;
using System.Collections.Generic;
using System.Web;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Abstract base holding the data access: the protected base_ methods are the entry points for
/// derived classes, while inserisci, modifica and drToDataField stay private helpers behind them.
/// </summary>
public abstract class CertINPSCancellatiBase
{
	#region Metodi principali

	/// <summary>
	/// Deletes the row with the given UID and returns true only when database.Execute returns a
	/// nonzero value.
	/// </summary>
	protected bool base_elimina(
		Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [CertINPSCancellati] 
				WHERE [UID] = @UID");


		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);

		cmd.Parameters["UID"].Value = uid;
		return database.Execute(ref cmd) != 0;
	}

	protected dati_CertINPSCancellati base_getItem(
		Guid uid)
	{
		// Because of select *, drToDataField reads columns by name: extra columns are ignored, but
		// a mapped column that is renamed or dropped makes DataRow indexing throw.
		SqlCommand cmd = new SqlCommand(@"select * from [CertINPSCancellati] 
				WHERE [UID] = @UID");


		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);

		cmd.Parameters["UID"].Value = uid;
		
		DataTable dt = database.getDataTableFromCmd(ref cmd);

		dati_CertINPSCancellati item = null;

		// Only the first row is used, since UID is the lookup key; no match returns null, which
		// base_Salva relies on to choose an insert.
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}

	protected List<dati_CertINPSCancellati> base_getList(
		string codice	)
	{
		// WHERE 1=1 is always true and lets the optional filter below be appended starting with
		// AND.
		SqlCommand cmd = new SqlCommand(@"select * from [CertINPSCancellati] 
				WHERE 1=1 ");


		// null, an empty string and "-1" all mean no filter, so base_getList("-1") returns every
		// row, while base_getList("A1") runs with AND [CertINPSCancellati].Codice = @codice
		// appended.
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			// This is an exact match, so "12" does not find "A123". The value travels as a parameter
			// and is not spliced into the SQL text.
			cmd.CommandText += " AND [CertINPSCancellati].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}

		DataTable dt = database.getDataTableFromCmd(ref cmd);

		// An empty result gives an empty list, never null.
		List<dati_CertINPSCancellati> list = new List<dati_CertINPSCancellati>();

		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}

		return list;
	}

	/// <summary>
	/// Inserts a new row with every mapped column. TIME_UPDATE and TIME_SINC are not parameters but
	/// take GETDATE(), so both hold the database server's clock at insert time.
	/// </summary>
	private bool inserisci(dati_CertINPSCancellati item)
	{
		SqlCommand cmd = new SqlCommand(@"insert into [CertINPSCancellati] ([Codice], [Progr], [DataPrognosi], [DataInizio], [DataRilascio], [CodiceNosologico], [Turno], [Inizio], [Continuazione], [Ricaduta], [Diagnosi], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [ICD9CM], [protocolloSAC], [dataAccoglienza], [Telematico], [TipoVisita], [UID], [NominativoMedPresc], [idAnnullamentoSAC], [dataAnnullamento], [RuoloMedico], [GiornataLavorata], [Trauma], [Agevolazione], [documenturi], [TIME_SINC])
				  VALUES (@Codice, @Progr, @DataPrognosi, @DataInizio, @DataRilascio, @CodiceNosologico, @Turno, @Inizio, @Continuazione, @Ricaduta, @Diagnosi, @MedPresc, GETDATE(), @USER_UPDATE, @ICD9CM, @protocolloSAC, @dataAccoglienza, @Telematico, @TipoVisita, @UID, @NominativoMedPresc, @idAnnullamentoSAC, @dataAnnullamento, @RuoloMedico, @GiornataLavorata, @Trauma, @Agevolazione, @documenturi, GETDATE())");


		// The declared sizes cap string values, since SqlParameter sends at most that many
		// characters: a Diagnosi longer than 255 characters or a Codice longer than 16 is cut to
		// that length.
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Progr", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataPrognosi", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataInizio", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataRilascio", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("CodiceNosologico", SqlDbType.VarChar, 3);
		cmd.Parameters.Add("Turno", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Inizio", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Continuazione", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Ricaduta", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Diagnosi", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 7);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("protocolloSAC", SqlDbType.VarChar, 23);
		cmd.Parameters.Add("dataAccoglienza", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Telematico", SqlDbType.Bit, 2);
		cmd.Parameters.Add("TipoVisita", SqlDbType.VarChar, 2);
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("NominativoMedPresc", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("idAnnullamentoSAC", SqlDbType.VarChar, 23);
		cmd.Parameters.Add("dataAnnullamento", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("RuoloMedico", SqlDbType.Int, 4);
		cmd.Parameters.Add("GiornataLavorata", SqlDbType.Int, 4);
		cmd.Parameters.Add("Trauma", SqlDbType.Int, 4);
		cmd.Parameters.Add("Agevolazione", SqlDbType.Int, 4);
		cmd.Parameters.Add("documenturi", SqlDbType.VarChar, 255);

		// Unlike in modifica, every field here, value types included, passes through
		// database.CheckNull with the same second argument.
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Progr"].Value = database.CheckNull(item.progr, "-1232356");
		cmd.Parameters["DataPrognosi"].Value = database.CheckNull(item.dataprognosi, "-1232356");
		cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		cmd.Parameters["DataRilascio"].Value = database.CheckNull(item.datarilascio, "-1232356");
		cmd.Parameters["CodiceNosologico"].Value = database.CheckNull(item.codicenosologico, "-1232356");
		cmd.Parameters["Turno"].Value = database.CheckNull(item.turno, "-1232356");
		cmd.Parameters["Inizio"].Value = database.CheckNull(item.inizio, "-1232356");
		cmd.Parameters["Continuazione"].Value = database.CheckNull(item.continuazione, "-1232356");
		cmd.Parameters["Ricaduta"].Value = database.CheckNull(item.ricaduta, "-1232356");
		cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		// USER_UPDATE never comes from the item; it is read from Global.CodiceMedicoLogin at call
		// time, so a caller cannot set it through the item.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["ICD9CM"].Value = database.CheckNull(item.icd9cm, "-1232356");
		cmd.Parameters["protocolloSAC"].Value = database.CheckNull(item.protocollosac, "-1232356");
		cmd.Parameters["dataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza, "-1232356");
		cmd.Parameters["Telematico"].Value = database.CheckNull(item.telematico, "-1232356");
		cmd.Parameters["TipoVisita"].Value = database.CheckNull(item.tipovisita, "-1232356");
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["NominativoMedPresc"].Value = database.CheckNull(item.nominativomedpresc, "-1232356");
		cmd.Parameters["idAnnullamentoSAC"].Value = database.CheckNull(item.idannullamentosac, "-1232356");
		cmd.Parameters["dataAnnullamento"].Value = database.CheckNull(item.dataannullamento, "-1232356");
		cmd.Parameters["RuoloMedico"].Value = database.CheckNull(item.ruolomedico, "-1232356");
		cmd.Parameters["GiornataLavorata"].Value = database.CheckNull(item.giornatalavorata, "-1232356");
		cmd.Parameters["Trauma"].Value = database.CheckNull(item.trauma, "-1232356");
		cmd.Parameters["Agevolazione"].Value = database.CheckNull(item.agevolazione, "-1232356");
		cmd.Parameters["documenturi"].Value = database.CheckNull(item.documenturi, "-1232356");

		// Success is any nonzero value returned by database.Execute.
		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Overwrites every mapped column of the row matching item.uid and refreshes TIME_UPDATE and
	/// TIME_SINC with GETDATE(). UID appears only in the WHERE clause, so an update never changes a
	/// record's key.
	/// </summary>
	private bool modifica(dati_CertINPSCancellati item)
	{
		SqlCommand cmd = new SqlCommand(@"update [CertINPSCancellati] SET 
				[Codice] = @Codice, [Progr] = @Progr, [DataPrognosi] = @DataPrognosi, [DataInizio] = @DataInizio, [DataRilascio] = @DataRilascio, [CodiceNosologico] = @CodiceNosologico, [Turno] = @Turno, [Inizio] = @Inizio, [Continuazione] = @Continuazione, [Ricaduta] = @Ricaduta, [Diagnosi] = @Diagnosi, [MedPresc] = @MedPresc, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [ICD9CM] = @ICD9CM, [protocolloSAC] = @protocolloSAC, [dataAccoglienza] = @dataAccoglienza, [Telematico] = @Telematico, [TipoVisita] = @TipoVisita, [NominativoMedPresc] = @NominativoMedPresc, [idAnnullamentoSAC] = @idAnnullamentoSAC, [dataAnnullamento] = @dataAnnullamento, [RuoloMedico] = @RuoloMedico, [GiornataLavorata] = @GiornataLavorata, [Trauma] = @Trauma, [Agevolazione] = @Agevolazione, [documenturi] = @documenturi, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");


		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Progr", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataPrognosi", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataInizio", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataRilascio", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("CodiceNosologico", SqlDbType.VarChar, 3);
		cmd.Parameters.Add("Turno", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Inizio", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Continuazione", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Ricaduta", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Diagnosi", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("MedPresc", SqlDbType.VarChar, 7);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("protocolloSAC", SqlDbType.VarChar, 23);
		cmd.Parameters.Add("dataAccoglienza", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Telematico", SqlDbType.Bit, 2);
		cmd.Parameters.Add("TipoVisita", SqlDbType.VarChar, 2);
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("NominativoMedPresc", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("idAnnullamentoSAC", SqlDbType.VarChar, 23);
		cmd.Parameters.Add("dataAnnullamento", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("RuoloMedico", SqlDbType.Int, 4);
		cmd.Parameters.Add("GiornataLavorata", SqlDbType.Int, 4);
		cmd.Parameters.Add("Trauma", SqlDbType.Int, 4);
		cmd.Parameters.Add("Agevolazione", SqlDbType.Int, 4);
		cmd.Parameters.Add("documenturi", SqlDbType.VarChar, 255);

		// As in inserisci, text and date values pass through database.CheckNull; the others go to
		// the parameters as they are.
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		// Progr and the other int and bool fields are sent raw. An item read from a row where
		// these columns were null therefore writes back 0 or false rather than NULL.
		cmd.Parameters["Progr"].Value = item.progr;
		cmd.Parameters["DataPrognosi"].Value = database.CheckNull(item.dataprognosi, "-1232356");
		cmd.Parameters["DataInizio"].Value = database.CheckNull(item.datainizio, "-1232356");
		cmd.Parameters["DataRilascio"].Value = database.CheckNull(item.datarilascio, "-1232356");
		cmd.Parameters["CodiceNosologico"].Value = database.CheckNull(item.codicenosologico, "-1232356");
		cmd.Parameters["Turno"].Value = item.turno;
		cmd.Parameters["Inizio"].Value = item.inizio;
		cmd.Parameters["Continuazione"].Value = item.continuazione;
		cmd.Parameters["Ricaduta"].Value = item.ricaduta;
		cmd.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
		cmd.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["ICD9CM"].Value = database.CheckNull(item.icd9cm, "-1232356");
		cmd.Parameters["protocolloSAC"].Value = database.CheckNull(item.protocollosac, "-1232356");
		cmd.Parameters["dataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza, "-1232356");
		cmd.Parameters["Telematico"].Value = item.telematico;
		cmd.Parameters["TipoVisita"].Value = database.CheckNull(item.tipovisita, "-1232356");
		// Bound only for the WHERE clause, which selects the row to change.
		cmd.Parameters["UID"].Value = item.uid;
		cmd.Parameters["NominativoMedPresc"].Value = database.CheckNull(item.nominativomedpresc, "-1232356");
		cmd.Parameters["idAnnullamentoSAC"].Value = database.CheckNull(item.idannullamentosac, "-1232356");
		cmd.Parameters["dataAnnullamento"].Value = database.CheckNull(item.dataannullamento, "-1232356");
		cmd.Parameters["RuoloMedico"].Value = item.ruolomedico;
		cmd.Parameters["GiornataLavorata"].Value = item.giornatalavorata;
		cmd.Parameters["Trauma"].Value = item.trauma;
		cmd.Parameters["Agevolazione"].Value = item.agevolazione;
		cmd.Parameters["documenturi"].Value = database.CheckNull(item.documenturi, "-1232356");

		return (database.Execute(ref cmd) != 0);
	}

	//funzione di utilità che copia il risultato di una query in un oggetto
	//di tipo dati_CertINPSCancellati
	private dati_CertINPSCancellati drToDataField(DataRow dr)
	{
		// Starts from a fresh object, so any column that is DBNull leaves its property at the type
		// default.
		dati_CertINPSCancellati item = new dati_CertINPSCancellati();

		// Text columns use ToString, which turns DBNull into an empty string, so the string
		// properties of a loaded item are never null.
		item.codice = dr["Codice"].ToString();
		// Value-type columns are read only when not DBNull. A null Progr leaves progr at 0, a null
		// bit leaves false and a null DataPrognosi leaves DateTime.MinValue.
		if (dr["Progr"] != DBNull.Value)
		{
		item.progr = Convert.ToInt32(dr["Progr"]);
		}
		if (dr["DataPrognosi"] != DBNull.Value)
		{
		item.dataprognosi = Convert.ToDateTime(dr["DataPrognosi"]);
		}
		if (dr["DataInizio"] != DBNull.Value)
		{
		item.datainizio = Convert.ToDateTime(dr["DataInizio"]);
		}
		if (dr["DataRilascio"] != DBNull.Value)
		{
		item.datarilascio = Convert.ToDateTime(dr["DataRilascio"]);
		}
		item.codicenosologico = dr["CodiceNosologico"].ToString();
		if (dr["Turno"] != DBNull.Value)
		{
		item.turno = Convert.ToBoolean(dr["Turno"]);
		}
		if (dr["Inizio"] != DBNull.Value)
		{
		item.inizio = Convert.ToBoolean(dr["Inizio"]);
		}
		if (dr["Continuazione"] != DBNull.Value)
		{
		item.continuazione = Convert.ToBoolean(dr["Continuazione"]);
		}
		if (dr["Ricaduta"] != DBNull.Value)
		{
		item.ricaduta = Convert.ToBoolean(dr["Ricaduta"]);
		}
		item.diagnosi = dr["Diagnosi"].ToString();
		item.medpresc = dr["MedPresc"].ToString();
		item.icd9cm = dr["ICD9CM"].ToString();
		item.protocollosac = dr["protocolloSAC"].ToString();
		if (dr["dataAccoglienza"] != DBNull.Value)
		{
		item.dataaccoglienza = Convert.ToDateTime(dr["dataAccoglienza"]);
		}
		if (dr["Telematico"] != DBNull.Value)
		{
		item.telematico = Convert.ToBoolean(dr["Telematico"]);
		}
		item.tipovisita = dr["TipoVisita"].ToString();
		if (dr["UID"] != DBNull.Value)
		{
		// The Guid goes through its string form and Guid.Parse. A null UID column leaves uid as
		// Guid.Empty, which base_IsValid treats as invalid.
		item.uid = Guid.Parse(dr["UID"].ToString());
		}
		item.nominativomedpresc = dr["NominativoMedPresc"].ToString();
		item.idannullamentosac = dr["idAnnullamentoSAC"].ToString();
		if (dr["dataAnnullamento"] != DBNull.Value)
		{
		item.dataannullamento = Convert.ToDateTime(dr["dataAnnullamento"]);
		}
		if (dr["RuoloMedico"] != DBNull.Value)
		{
		item.ruolomedico = Convert.ToInt32(dr["RuoloMedico"]);
		}
		if (dr["GiornataLavorata"] != DBNull.Value)
		{
		item.giornatalavorata = Convert.ToInt32(dr["GiornataLavorata"]);
		}
		if (dr["Trauma"] != DBNull.Value)
		{
		item.trauma = Convert.ToInt32(dr["Trauma"]);
		}
		if (dr["Agevolazione"] != DBNull.Value)
		{
		item.agevolazione = Convert.ToInt32(dr["Agevolazione"]);
		}
		item.documenturi = dr["documenturi"].ToString();

		return item;
	}


    /// <summary>
    /// Saves as an upsert keyed on uid. An item failing IsValid is refused with false before any
    /// database call; otherwise an existing UID leads to modifica and an unknown one to inserisci.
    /// A null item throws at the IsValid call.
    /// </summary>
    protected bool base_Salva(dati_CertINPSCancellati item)
	{
		if (!item.IsValid())
		{
			return false;
		}

		// The whole row is loaded only to test existence; just the null or non-null result is
		// used.
		if (base_getItem(item.uid) == null)
		{
			return inserisci(item);
		}

		return modifica(item);
	}
	#endregion
}


#region Definizione del dataField
/// <summary>
/// Plain record of the table's columns, with every property virtual so a derived class can override
/// them. Value types are non-nullable, so null database values show up as their defaults after
/// drToDataField.
/// </summary>
public abstract class dati_CertINPSCancellatiBase
{
	#region Proprietà

	public virtual string codice
	{
		get;
		set;
	}

	public virtual int progr
	{
		get;
		set;
	}

	public virtual DateTime dataprognosi
	{
		get;
		set;
	}

	public virtual DateTime datainizio
	{
		get;
		set;
	}

	public virtual DateTime datarilascio
	{
		get;
		set;
	}

	public virtual string codicenosologico
	{
		get;
		set;
	}

	public virtual bool turno
	{
		get;
		set;
	}

	public virtual bool inizio
	{
		get;
		set;
	}

	public virtual bool continuazione
	{
		get;
		set;
	}

	public virtual bool ricaduta
	{
		get;
		set;
	}

	public virtual string diagnosi
	{
		get;
		set;
	}

	public virtual string medpresc
	{
		get;
		set;
	}

	public virtual string icd9cm
	{
		get;
		set;
	}

	public virtual string protocollosac
	{
		get;
		set;
	}

	public virtual DateTime dataaccoglienza
	{
		get;
		set;
	}

	public virtual bool telematico
	{
		get;
		set;
	}

	public virtual string tipovisita
	{
		get;
		set;
	}

	/// <summary>
	/// Key for get, update, delete and the insert-or-update choice in base_Salva; Guid.Empty marks
	/// an item with no key.
	/// </summary>
	public virtual Guid uid
	{
		get;
		set;
	}

	public virtual string nominativomedpresc
	{
		get;
		set;
	}

	public virtual string idannullamentosac
	{
		get;
		set;
	}

	public virtual DateTime dataannullamento
	{
		get;
		set;
	}

	public virtual int ruolomedico
	{
		get;
		set;
	}

	public virtual int giornatalavorata
	{
		get;
		set;
	}

	public virtual int trauma
	{
		get;
		set;
	}

	public virtual int agevolazione
	{
		get;
		set;
	}

	public virtual string documenturi
	{
		get;
		set;
	}

	#endregion

	/// <summary>
	/// Requires a non-empty codice and a uid other than Guid.Empty, and checks no other field. For
	/// example, codice "A1" with Guid.Empty gives false. A null codice stays null through
	/// Convert.ToString, so it also gives false.
	/// </summary>
	protected bool base_IsValid()
	{
		if (string.IsNullOrEmpty(Convert.ToString(codice))
 		|| uid == Guid.Empty
		)
		{
			return false;
		}
		return true;
	}
}
#endregion
