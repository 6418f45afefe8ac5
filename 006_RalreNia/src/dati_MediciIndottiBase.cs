/*
 * Holds pr, dottore, codice, struttura and medpresc; only pr is checked, so an item is valid
 * whenever pr isn't 0.
 */
using System.Data.SqlClient;

public abstract class dati_MediciIndottiBase {
	public virtual int pr { get; set; }


	public virtual string dottore { get; set; }


	public virtual string codice { get; set; }


	public virtual string struttura { get; set; }


	public virtual string medpresc { get; set; }


	protected bool base_IsValid() {
		if (

				pr == 0

			) {

			return false;
		}


		return true;
	}



}
