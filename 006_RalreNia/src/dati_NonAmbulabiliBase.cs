/*
 * Holds a Guid key, a code, start and end dates and four text fields; valid needs a non-empty Guid
 * and code, while dates and texts aren't checked, so unset dates pass.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_NonAmbulabiliBase {
	public virtual Guid uid { get; set; }


	public virtual string codice { get; set; }


	public virtual DateTime datainizio { get; set; }


	public virtual DateTime datafine { get; set; }


	public virtual string protocollo { get; set; }


	public virtual string tipo { get; set; }


	public virtual string diagcirc { get; set; }


	public virtual string accessi { get; set; }


	protected bool base_IsValid() {
		if (
				uid == Guid.Empty || string.IsNullOrEmpty(Convert.ToString(codice))

			) {

			return false;
		}


		return true;
	}



}
