/*
 * Holds one Rubrica contact as virtual properties; base_IsValid only requires a non-empty uid, so
 * nome, cognome, indirizzo and tel may be null or empty.
 */
using System;

/// <summary>
/// Summary description for dati_RubricaBase
/// </summary>
[System.ComponentModel.DesignerCategory("Code")]
[System.ComponentModel.DataObject]
public abstract class dati_RubricaBase
{
	public virtual System.Guid uid {
		get;
		set;
	}
	public virtual string nome {
		get;
		set;
	}
	public virtual string cognome {
		get;
		set;
	}
	public virtual string indirizzo {
		get;
		set;
	}
	public virtual string tel {
		get;
		set;
	}
	protected bool base_IsValid()
	{
			if (uid == Guid.Empty )
				return false;
		return true;
	}
}
