/*
 * Holds one [Indotte] row, with integer, text and date properties and uid kept as a string.
 */
using System;
using System.Data.SqlClient;
using System.Web;
using System.Data.SqlTypes;

public abstract class dati_IndotteBase
{
	public virtual int pr { get; set;}

	public virtual string dottore { get; set;}

	public virtual DateTime data { get; set;}

	public virtual string codice { get; set;}

	public virtual string struttura { get; set;}

	public virtual string medpresc { get; set;}

	public virtual int codindotta { get; set;}

	public virtual int numcicli { get; set;}

	public virtual DateTime datascad { get; set;}

	public virtual int aggrciclo { get; set;}

	public virtual string uid { get; set;}

	/// <summary>
	/// Both parts of the row key are checked: pr must be nonzero and medpresc non-empty, the same
	/// pair that IndotteBase matches on. Neither date is checked.
	/// </summary>
	protected bool base_IsValid()
	{
		if (pr == 0 || string.IsNullOrEmpty(Convert.ToString(medpresc))) return false;
		return true;
	}
}
