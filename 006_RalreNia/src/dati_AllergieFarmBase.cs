/*
 * Holds the key pair codice and codicefarmaco plus three text values, and base_IsValid requires
 * both key parts to be non-empty, so missing either one fails.
 */
using System;

public abstract class dati_AllergieFarmBase
{
	
	
	#region Properties
		
	public virtual string codice{ get; set; }
	public virtual string codicefarmaco{ get; set; }
	public virtual string avvertenze{ get; set; }
	public virtual string immunologiche{ get; set; }
	public virtual string varie{ get; set; }
	#endregion
	
	#region Functions
	
	protected bool base_IsValid()
    { 
        if (string.IsNullOrEmpty(Convert.ToString(this.codice)) || string.IsNullOrEmpty(Convert.ToString(this.codicefarmaco))) 
            return false; 
        return true;
    }
	#endregion
}
