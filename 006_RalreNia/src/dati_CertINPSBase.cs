/*
 * Holds the fields of one CertINPS record, one virtual property for each table column except
 * TIME_UPDATE, USER_UPDATE and TIME_SINC, plus a check on the required fields.
 */
using System;

public abstract class dati_CertINPSBase
{
	public virtual string codice { get; set; }
	public virtual int progr { get; set; }
	public virtual System.DateTime dataprognosi { get; set; }
	public virtual System.DateTime datainizio { get; set; }
	public virtual System.DateTime datarilascio { get; set; }
	public virtual string codicenosologico { get; set; }
	public virtual bool turno { get; set; }
	public virtual bool inizio { get; set; }
	public virtual bool continuazione { get; set; }
	public virtual bool ricaduta { get; set; }
	public virtual string diagnosi { get; set; }
	public virtual string medpresc { get; set; }
	public virtual string icd9cm { get; set; }
	public virtual string protocollosac { get; set; }
	public virtual System.DateTime dataaccoglienza { get; set; }
	public virtual bool telematico { get; set; }
	public virtual string tipovisita { get; set; }
	public virtual System.Guid uid { get; set; }
	public virtual string nominativomedpresc { get; set; }
	public virtual int ruolomedico { get; set; }
	public virtual int giornatalavorata { get; set; }
	public virtual int trauma { get; set; }
	public virtual int agevolazione { get; set; }
	public virtual string documenturi { get; set; }

    /// <summary>
    /// Returns false when codice or medpresc is null or empty, progr is 0, uid is Guid.Empty, or
    /// any of the three dates is still in year 1, the default DateTime; dataaccoglienza and the
    /// remaining fields are not checked.
    /// </summary>
    protected bool base_IsValid()
    {
        if (string.IsNullOrEmpty(Convert.ToString(codice)) ||
			progr == 0 ||
			dataprognosi.Year == 1 ||
			datainizio.Year == 1 ||
			datarilascio.Year == 1 ||
			string.IsNullOrEmpty(Convert.ToString(medpresc)) ||
			uid == Guid.Empty)
            return false;
        return true;
    }
}
