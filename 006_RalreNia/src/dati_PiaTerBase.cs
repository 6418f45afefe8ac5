/*
 * Holds one PiaTer record as virtual properties. base_IsValid rejects it when pr is 0 or when id
 * or medpresc is null or empty, so an object left with default values never passes.
 */
using System;

public abstract class dati_PiaTerBase
{
			
	public virtual int pr { get; set; }
			
	public virtual string id { get; set; }
			
	public virtual string idpat { get; set; }
			
	public virtual DateTime data { get; set; }
			
	public virtual DateTime datascadenza { get; set; }
			
	public virtual string autnum { get; set; }
			
	public virtual string ente { get; set; }
			
	public virtual string medpresc { get; set; }
			
	public virtual string esenzione { get; set; }
			
	public virtual bool altre { get; set; }
			
	public virtual bool reddito { get; set; }
			
	public virtual DateTime datarevisione { get; set; }
	protected bool base_IsValid()
	{
		// campi obbligatori 
		if (pr == 0 || string.IsNullOrEmpty(Convert.ToString(id)) || string.IsNullOrEmpty(Convert.ToString(medpresc)))
		{
			return false;
		}
		return true;
	}
}
