/*
 * Holds the fields of one PedDieteNuovi row as overridable properties. base_IsValid returns false
 * when uid is Guid.Empty or codice is null or empty, and true otherwise.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_PedDieteNuoviBase
{
	public virtual Guid uid { get; set; }
	public virtual string codice { get; set; }
	public virtual DateTime data { get; set; }
	public virtual string dieta { get; set; }
	public virtual string testo { get; set; }
	public virtual bool cancellato { get; set; }
	public virtual DateTime datacanc { get; set; }
    protected bool base_IsValid()
	{
		if (uid == Guid.Empty || string.IsNullOrEmpty(Convert.ToString(codice)))
		{
			return false;
		}
		return true;
	}
}
