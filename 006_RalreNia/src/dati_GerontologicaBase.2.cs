/*
 * Holds one record made of text, bool, integer and date properties. Its base_IsValid requires a
 * non-empty codice and a nonzero anno.
 */
using System;
using System.Data.SqlClient;
using System.Web;
using System.Data.SqlTypes;

public abstract class dati_GerontologicaBase
{
	public virtual string codice { get; set;}

	public virtual string problemi { get; set;}

	public virtual string terapie { get; set;}

	public virtual bool rischioip { get; set;}

	public virtual int peso { get; set;}

	public virtual int statura { get; set;}

	public virtual string dentatura { get; set;}

	public virtual string cavoor { get; set;}

	public virtual bool vista { get; set;}

	public virtual bool udito { get; set;}

	public virtual bool mobilita { get; set;}

	public virtual int cammina { get; set;}

	public virtual string camminaaltro { get; set;}

	public virtual bool poltrona { get; set;}

	public virtual bool letto { get; set;}

	public virtual bool ulcera { get; set;}

	public virtual string sede { get; set;}

	public virtual bool incontinenza { get; set;}

	public virtual bool urinaria { get; set;}

	public virtual bool fecale { get; set;}

	public virtual bool statomen { get; set;}

	public virtual bool vacc1 { get; set;}

	public virtual bool vacc2 { get; set;}

	public virtual bool vacc3 { get; set;}

	public virtual string pdcnome { get; set;}

	public virtual string pdcind { get; set;}

	public virtual string pdctel { get; set;}

	/// <summary>
	/// datacompilazione is not checked, so if it is never assigned it stays at the DateTime default
	/// of 0001-01-01.
	/// </summary>
	public virtual DateTime datacompilazione { get; set;}

	public virtual int anno { get; set;}

	/// <summary>
	/// Unset int and bool properties default to 0 and false, so an unset anno fails the check while
	/// an unset peso or statura passes. Example: codice "A1" with anno 2020 is valid, but the same
	/// codice with anno still 0 is not.
	/// </summary>
	protected bool base_IsValid()
	{
		if (string.IsNullOrEmpty(Convert.ToString(codice)) || anno == 0) return false;
		return true;
	}
}
