/*
 * Holds one Scadenze entry; base_IsValid needs a nonzero pr and a non-empty medpresc, the two
 * fields forming the table key, while datascadenza is not checked.
 */
using System;

/// <summary>
/// Summary description for dati_ScadenzeBase
/// </summary>
[System.ComponentModel.DesignerCategory("Code")]
[System.ComponentModel.DataObject]
public abstract class dati_ScadenzeBase
{
	public virtual int pr {
		get;
		set;
	}
	public virtual string medpresc {
		get;
		set;
	}
	public virtual DateTime datascadenza {
		get;
		set;
	}
	protected bool base_IsValid()
	{
			if (pr==0 || string.IsNullOrEmpty(Convert.ToString(medpresc)) )
				return false;
		return true;
	}
}
