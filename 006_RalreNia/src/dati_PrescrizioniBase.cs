using System;
using System.Data.SqlClient;

/// <summary>
/// Holds the values of one Prescrizioni row. Each property maps to the column with the same name,
/// ignoring case (for example, protocollosac maps to protocolloSAC). The properties are virtual, so
/// a derived class can override them.
/// </summary>
public abstract class dati_PrescrizioniBase
{

	// ''' <summary>
	// ''' PROGRESSIVO DELL'INTERVENTO O DELLA PROCEDURA
	// ''' </summary>
	public virtual int pr { get; set; }

	// ''' <summary>
	// ''' CODICE DELLA VISITA
	// ''' </summary>
	public virtual string codice { get; set; }

	// ''' <summary>
	// ''' DATA DELL'INTERVENTO O DELLA PROCEDURA
	// ''' </summary>
	public virtual DateTime data { get; set; }

	// ''' <summary>
	// ''' INDICA SE ERA UNA SUGGESTIONE
	// ''' </summary>
	public virtual bool suggerita { get; set; }

	// ''' <summary>
	// ''' INDICA SE ERA UNA INTEGRAZIONE
	// ''' </summary>
	public virtual bool integrativa { get; set; }

	// ''' <summary>
	// ''' INDICA SE ERA UN RICOVERO
	// ''' </summary>
	public virtual bool ricovero { get; set; }

	// ''' <summary>
	// ''' INDICA SE ERA PER ALTRE NAZIONI
	// ''' </summary>
	public virtual bool altre { get; set; }

	// ''' <summary>
	// ''' INDICA SE AVEVA DELLE LIMITAZIONI REDDITUALI
	// ''' </summary>
	public virtual bool reddito { get; set; }

	// ''' <summary>
	// ''' ESENZIONE
	// ''' </summary>
	public virtual string esenzione { get; set; }

	// ''' <summary>
	// ''' INDICA LA QUANTITà
	// ''' </summary>
	public virtual int quantità { get; set; }

	// ''' <summary>
	// ''' INDICA IL TIPO DI PRSC F E G
	// ''' </summary>
	public virtual string tipopresc { get; set; }

	// ''' <summary>
	// ''' INDICA IL CODICE DELLA PRESCRIZIONE
	// ''' </summary>
	public virtual string codpresc { get; set; }

	// ''' <summary>
	// ''' DESCRIZIONE
	// ''' </summary>
	public virtual string descrizione { get; set; }

	// ''' <summary>
	// ''' DIAGNOSI
	// ''' </summary>
	public virtual string diagnosi { get; set; }

	// ''' <summary>
	// ''' DOSAGGIO
	// ''' </summary>
	public virtual string dosaggio { get; set; }

	// ''' <summary>
	// ''' CLASSE CB
	// ''' </summary>
	public virtual string classe { get; set; }

	// ''' <summary>
	// ''' INDICA SE PRESENTE IN RICETTE O NOMINATIVA
	// ''' </summary>
	public virtual bool flagstampa { get; set; }

	// ''' <summary>
	// ''' ESITO
	// ''' </summary>
	public virtual string esito { get; set; }

	// ''' <summary>
	// ''' NUMERO RICETTA
	// ''' </summary>
	public virtual int ricetta { get; set; }

	// ''' <summary>
	// ''' PREZZO
	// ''' </summary>
	public virtual double prezzo { get; set; }

	// ''' <summary>
	// ''' CODICE DEL MMG CHE EFFETTUA LA PRESCRIZIONE
	// ''' </summary>
	public virtual string medpresc { get; set; }

	// ''' <summary>
	// ''' URGENZA
	// ''' </summary>
	public virtual string urgenza { get; set; }

	// ''' <summary>
	// ''' CODICE A BARRE UNO
	// ''' </summary>
	public virtual string codbarreuno { get; set; }

	// ''' <summary>
	// ''' CODICE A BARRE DUE
	// ''' </summary>
	public virtual string codbarredue { get; set; }

	// ''' <summary>
	// ''' ALLA PRESCRIZIONE VIENE ASSOCIATO IL CODICE DI ACCOGLIENZA + PROGRESSIVO, CONTIENE
	// ''' TUTTI E DUE ATTRIBUTI
	// ''' </summary>
	public virtual string protocollosac { get; set; }

	// ''' <summary>
	// ''' RIPORTA LA DATA DI COMUNICAZIONE AI CENTRI
	// ''' </summary>
	public virtual DateTime dataaccoglienza { get; set; }

	// ''' <summary>
	// ''' CODICE EXTRA
	// ''' </summary>
	public virtual string codiceextra { get; set; }

	// ''' <summary>
	// ''' NOTA AIFA
	// ''' </summary>
	public virtual string notaaifa { get; set; }

	// ''' <summary>
	// ''' MOTIVAZIONE DELLA PRESCRIZIONE
	// ''' </summary>
	public virtual string motprescr { get; set; }

	// ''' <summary>
	// ''' COME LE ALTRE TABELLE FORNITE CON APPLICATIVO PER SALVARE UNIVOCAMENTE IL RECORD
	// ''' </summary>
	public virtual Guid uid { get; set; }

	// ''' <summary>
	// ''' TIPO DI ACCESSO
	// ''' </summary>
	public virtual string tipoaccesso { get; set; }

	// ''' <summary>
	// ''' CODICE DEL FARMACO ATC
	// ''' </summary>
	public virtual string codatc { get; set; }

	// ''' <summary>
	// ''' CODICE DEL FORMATO DELLA PRESCRIZIONE
	// ''' </summary>
	public virtual string codformato { get; set; }

	// ''' <summary>
	// ''' CODICE DEL PRINCIPO ATTIVO
	// ''' </summary>
	public virtual string codpatt { get; set; }

	// ''' <summary>
	// ''' CAMPO AGGIUNTIVO PER SALVARE INFORMAZIONI NON PREVISTE DALLO STANDARD
	// ''' </summary>
	public virtual string aggiuntivouno { get; set; }

	// ''' <summary>
	// ''' CAMPO AGGIUNTIVO PER SALVARE INFORMAZIONI NON PREVISTE DALLO STANDARD
	// ''' </summary>
	public virtual string aggiuntivodue { get; set; }

	// ''' <summary>
	// ''' CAMPO AGGIUNTIVO PER SALVARE INFORMAZIONI NON PREVISTE DALLO STANDARD
	// ''' </summary>
	public virtual string aggiuntivotre { get; set; }


	/// <summary>
	/// This is the rule that decides whether a prescription may be saved. Null and empty strings
	/// are both rejected. Fields not named in the check below, such as esenzione, dataaccoglienza
	/// or the text codes, may be left unset.
	/// </summary>
	protected bool base_IsValid()
	{
		// The item is invalid when pr is 0, when data is still the DateTime default (year 1), or
		// when codice, tipopresc, codpresc or medpresc is null or empty.
		if (pr == 0 || string.IsNullOrEmpty(Convert.ToString(codice)) || data.Year == 1 || string.IsNullOrEmpty(Convert.ToString(suggerita)) || string.IsNullOrEmpty(Convert.ToString(integrativa)) || string.IsNullOrEmpty(Convert.ToString(ricovero)) || string.IsNullOrEmpty(Convert.ToString(altre)) || string.IsNullOrEmpty(Convert.ToString(reddito)) || string.IsNullOrEmpty(Convert.ToString(tipopresc)) || string.IsNullOrEmpty(Convert.ToString(codpresc)) || string.IsNullOrEmpty(Convert.ToString(flagstampa)) || string.IsNullOrEmpty(Convert.ToString(medpresc)) || uid == Guid.Empty)
			return false;


		return true;
	}
}
