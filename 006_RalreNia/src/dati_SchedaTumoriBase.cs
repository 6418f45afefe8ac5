/*
 * Holds the fields of one SchedaTumori record and a check that the record's key parts are present,
 * which a derived IsValid can call before saving.
 */
using System;
using System.Data.SqlClient;


public abstract class dati_SchedaTumoriBase
{ 
	protected bool base_IsValid()
	{
		// Valid only when revanno, codice and idpat are all non-null and non-empty, the full key
		// used by base_elimina, base_getItem and modifica; no other field is checked.
		if ((string.IsNullOrEmpty(Convert.ToString(this.revanno)) || (string.IsNullOrEmpty(Convert.ToString(this.codice)) || (string.IsNullOrEmpty(Convert.ToString(this.idpat))))))
		{
			return false;
		}
		return true;
	}


	public virtual string revanno { get; set; }
	public virtual string codice { get; set; }
	/// <summary>
	/// Both dates are non-nullable, so an unset date holds DateTime.MinValue rather than null.
	/// </summary>
	public virtual DateTime datacomp { get; set; }
	public virtual DateTime datadiagnosi { get; set; }
	public virtual string idpat { get; set; }
	public virtual string sedeneoplasia { get; set; }
	public virtual string tipotumore { get; set; }
	public virtual string attivitalavorativa { get; set; }
	public virtual string sedemetastasi { get; set; }
	public virtual byte fumo { get; set; }
	public virtual byte familiaritaneoplastica { get; set; }
	public virtual byte ricovero { get; set; }
	public virtual byte trattamentoiniziale { get; set; }
	public virtual byte trattamentochemioterapico { get; set; }
	public virtual byte trattamentoradioterapico { get; set; }
	public virtual byte stadiazione { get; set; }
	public virtual byte gradodifftumore { get; set; }
	public virtual string tiposcala { get; set; }
	public virtual string grado { get; set; }
	public virtual byte markers { get; set; }
	public virtual string zona { get; set; }
}
