/*
 * Holds one Dieta row, whose code and start date form its key, with a check that both are set.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_DietaBase
{
	 public virtual string codice { get; set; }
	 public virtual DateTime datainizio { get; set; }
	 public virtual string dieta { get; set; }
	 public virtual string durata { get; set; }
	 public virtual string note { get; set; }

	protected bool base_IsValid()
	{
		// Year 1 stands for an unset DateTime, since a default DateTime falls in year 1; any real
		// year-1 date is rejected too.
		if (string.IsNullOrEmpty(Convert.ToString(codice))  || datainizio.Year == 1)
		{
			return false;
		}

		return true;
	}
}
