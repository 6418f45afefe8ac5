/*
 * Holds a table name and key pair, and reports it valid only when both are non-empty strings.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_MSDeleteBase {
	public virtual string tabella { get; set; }


	public virtual string chiave { get; set; }


	protected bool base_IsValid() {
		if (
				string.IsNullOrEmpty(Convert.ToString(tabella)) || string.IsNullOrEmpty(Convert.ToString(chiave))

			) {

			return false;
		}


		return true;
	}



}
