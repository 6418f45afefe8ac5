/*
 * Holds the values of one [GS] row. base_IsValid accepts the object only when codice is neither
 * null nor empty.
 */
using System;
using System.Data.SqlClient;
using System.Web;
using System.Data.SqlTypes;

public abstract class dati_GSBase
{
	public virtual string codice { get; set;}

	public virtual string gruppo { get; set;}

	public virtual int flags { get; set;}

	protected bool base_IsValid()
	{
		if (string.IsNullOrEmpty(Convert.ToString(codice))) return false;
		return true;
	}
}
