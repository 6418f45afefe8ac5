/*
 * Holds one [Informatore] visit record, keyed in IndotteBase's manner by codditta together with
 * datavisita.
 */
using System;
using System.Data.SqlClient;
using System.Web;
using System.Data.SqlTypes;

public abstract class dati_InformatoreBase
{
	public virtual string codditta { get; set;}

	public virtual string cognome { get; set;}

	public virtual string nome { get; set;}

	public virtual string tel { get; set;}

	public virtual DateTime datavisita { get; set;}

	public virtual string descrizione { get; set;}

	protected bool base_IsValid()
	{
		// datavisita.Year == 1 catches a DateTime that was never assigned, since its default is
		// 0001-01-01. cognome must also be non-empty.
		if (string.IsNullOrEmpty(Convert.ToString(codditta)) || string.IsNullOrEmpty(Convert.ToString(cognome)) || datavisita.Year == 1) return false;
		return true;
	}
}
