/*
 * Holds one DiagnosiPersonalizzate row and treats it as valid only when uid is not Guid.Empty.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_DiagnosiPersonalizzateBase
{
	 public virtual Guid uid { get; set; }
	 public virtual string icd9cm { get; set; }
	 public virtual string descrizione { get; set; }

	protected bool base_IsValid()
	{
		if (uid == Guid.Empty )
		{
			return false;
		}

		return true;
	}
}
