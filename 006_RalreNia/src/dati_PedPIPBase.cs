/*
 * Holds the fields of one PedPIP row as overridable properties. base_IsValid rejects an id of 0 or
 * a null or empty codice, the two values PedPIPBase uses together to find the row.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_PedPIPBase
{
	public virtual int id { get; set; }
	public virtual string codice { get; set; }
	public virtual string descrizione { get; set; }
	public virtual DateTime data { get; set; }
	public virtual double prezzo { get; set; }
	public virtual string risultato { get; set; }
	public virtual string descrizionediagnosi { get; set; }
    protected bool base_IsValid()
	{
		if (id == 0 || string.IsNullOrEmpty(Convert.ToString(codice)))
		{
			return false;
		}
		return true;
	}
}
