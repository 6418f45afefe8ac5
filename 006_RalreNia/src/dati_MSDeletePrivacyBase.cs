/*
 * Holds a code and a date; valid only with a non-empty code and a date whose year isn't 1, which
 * rejects an unset DateTime.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_MSDeletePrivacyBase {
	public virtual string codice { get; set; }


	public virtual DateTime data { get; set; }


	protected bool base_IsValid() {
		if (
				string.IsNullOrEmpty(Convert.ToString(codice)) || data.Year == 1

			) {

			return false;
		}


		return true;
	}



}
