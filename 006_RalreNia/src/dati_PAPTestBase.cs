/*
 * Holds the four PAPTest fields and counts an item valid only when codice is non-empty and pr is
 * non-zero.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_PAPTestBase
{
	#region Declaration

	public virtual string codice { get; set; }
	public virtual int pr { get; set; }
	public virtual DateTime data { get; set; }
	public virtual string test { get; set; }

	#endregion

	protected bool base_IsValid()
	{
		if(string.IsNullOrEmpty(Convert.ToString(this.codice)) || this.pr == 0)
		{
			return false;
		}
		
		return true;
	}
}
