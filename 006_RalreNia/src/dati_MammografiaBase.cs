/*
 * Holds a code, an integer pr, a date and a test text; valid only with a non-empty code and pr
 * other than 0.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_MammografiaBase {
	public virtual string codice { get; set; }


	public virtual int pr { get; set; }


	public virtual DateTime data { get; set; }


	public virtual string test { get; set; }


	protected bool base_IsValid() {
		if (
				string.IsNullOrEmpty(Convert.ToString(codice)) || pr == 0

			) {

			return false;
		}


		return true;
	}



}
