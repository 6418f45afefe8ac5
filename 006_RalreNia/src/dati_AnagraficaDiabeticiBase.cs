/*
 * Holds a guid uid, a codice and seven integer counts as virtual properties. The counts are
 * non-nullable ints that read as 0 when unset, and base_IsValid tests only uid and codice, leaving
 * every count unchecked.
 */
using System;

public abstract class dati_AnagraficaDiabeticiBase
{
	
	
	#region Properties
		
	public virtual System.Guid uid{ get; set; }
	public virtual string codice{ get; set; }
	public virtual int siringhe{ get; set; }
	public virtual int aghisiringa{ get; set; }
	public virtual int lancettepungidito{ get; set; }
	public virtual int strisceglicemia{ get; set; }
	public virtual int strisceglicosuria{ get; set; }
	public virtual int striscechetonuria{ get; set; }
	public virtual int strisceglicochetonuria{ get; set; }
	#endregion
	
	#region Functions
	
	protected bool base_IsValid()
    { 
        if (string.IsNullOrEmpty(Convert.ToString(this.uid)) || string.IsNullOrEmpty(Convert.ToString(this.codice))) 
            return false; 
        return true;
    }
	#endregion
}
