/*
 * Base for records keyed by a Guid plus a description; base_IsValid rejects any item whose uid is
 * still Guid.Empty.
 */
using System;

/// <summary>
/// Summary description for dati_RoutinesBase
/// </summary>
[System.ComponentModel.DesignerCategory("Code")]
[System.ComponentModel.DataObject]
public abstract class dati_RoutinesBase
{
	public virtual System.Guid uid {
		get;
		set;
	}
	public virtual string descrizione {
		get;
		set;
	}
	protected bool base_IsValid()
	{
			if (uid == Guid.Empty)
				return false;
		return true;
	}
}
