/*
 * Holds one CockcroftGault record, all text except uid; base_IsValid passes only when uid is not
 * Guid.Empty and codice is neither null nor "".
 */
using System;
using System.Data.SqlClient;
using KBCore.Interface;
using System.ComponentModel.DataAnnotations;

public abstract class dati_CockcroftGaultBase
{
	public virtual Guid uid { get; set; }
	public virtual string codice { get; set; }
	public virtual string valore { get; set; }
	public virtual string datapeso { get; set; }
	public virtual string datacreatinemia { get; set; }
	public virtual string peso { get; set; }
	public virtual string creatinemia { get; set; }
	public virtual string legenda { get; set; }

	protected bool base_IsValid()
	{
		if (uid == Guid.Empty || string.IsNullOrEmpty(Convert.ToString(codice))) return false;
		return true;
	}
}
