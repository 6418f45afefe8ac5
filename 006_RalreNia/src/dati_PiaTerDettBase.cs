/*
 * Holds one PiaTerDett record. base_IsValid requires non-zero pr, pianopr and idpresidio and
 * non-empty pianomedpresc and medpresc, so an object with idpresidio left at 0 fails.
 */
using System;

public abstract class dati_PiaTerDettBase
{
			
	public virtual int pr { get; set; }
			
	public virtual int pianopr { get; set; }
			
	public virtual string pianomedpresc { get; set; }
			
	public virtual int idpresidio { get; set; }
			
	public virtual string descpresidio { get; set; }
			
	public virtual double quantmax { get; set; }
			
	public virtual string medpresc { get; set; }
			
	public virtual string um { get; set; }
			
	public virtual string fabbisogno { get; set; }
	protected bool base_IsValid()
	{
		// campi obbligatori 
		if (pr == 0 || pianopr == 0 || string.IsNullOrEmpty(Convert.ToString(pianomedpresc)) || idpresidio == 0 || string.IsNullOrEmpty(Convert.ToString(medpresc)))
		{
			return false;
		}
		return true;
	}
}
