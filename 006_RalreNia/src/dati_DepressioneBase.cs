/*
 * Holds one Depressione row in memory: a code, fifteen booleans, an integer Valutazione and a
 * year, with a check on the two key values.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_DepressioneBase
{
	 public virtual string codice { get; set; }
	 public virtual bool field1 { get; set; }
	 public virtual bool field2 { get; set; }
	 public virtual bool field3 { get; set; }
	 public virtual bool field4 { get; set; }
	 public virtual bool field5 { get; set; }
	 public virtual bool field6 { get; set; }
	 public virtual bool field7 { get; set; }
	 public virtual bool field8 { get; set; }
	 public virtual bool field9 { get; set; }
	 public virtual bool field10 { get; set; }
	 public virtual bool field11 { get; set; }
	 public virtual bool field12 { get; set; }
	 public virtual bool field13 { get; set; }
	 public virtual bool field14 { get; set; }
	 public virtual bool field15 { get; set; }
	 public virtual int valutazione { get; set; }
	 public virtual int anno { get; set; }

	protected bool base_IsValid()
	{
		// Invalid when codice is null or empty or anno is still 0; an item with a code but no year
		// fails. The bit fields and valutazione are not checked.
		if (string.IsNullOrEmpty(Convert.ToString(codice))  || anno == 0)
		{
			return false;
		}

		return true;
	}
}
