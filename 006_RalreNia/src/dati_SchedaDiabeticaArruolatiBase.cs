/*
 * Holds one SchedaDiabeticaArruolati row as virtual properties. base_IsValid requires nonzero
 * codice, mesearruolamento and annoarruolamento and a non-empty cf. The remaining fields are
 * unchecked, so mesedisarruolamento 0 passes. Example: cf set, codice 7, mesearruolamento 0 fails.
 */
using System;

/// <summary>
/// Summary description for dati_SchedaDiabeticaArruolatiBase
/// </summary>
[System.ComponentModel.DesignerCategory("Code")]
[System.ComponentModel.DataObject]
public abstract class dati_SchedaDiabeticaArruolatiBase
{
	public virtual int codice {
		get;
		set;
	}
	public virtual string cf {
		get;
		set;
	}
	public virtual string indicatore {
		get;
		set;
	}
	public virtual bool complicanze {
		get;
		set;
	}
	public virtual bool arruolato {
		get;
		set;
	}
	public virtual int mesearruolamento {
		get;
		set;
	}
	public virtual int annoarruolamento {
		get;
		set;
	}
	public virtual int mesedisarruolamento {
		get;
		set;
	}
	public virtual int annodisarruolamento {
		get;
		set;
	}
	protected bool base_IsValid()
	{
			if (codice==0 || string.IsNullOrEmpty(Convert.ToString(cf)) || mesearruolamento==0 || annoarruolamento==0)
				return false;
		return true;
	}
}
