/*
 * Holds a codice, two bool flags and three text values as virtual properties, and base_IsValid
 * accepts the record whenever codice is neither null nor empty.
 */
using System;

public abstract class dati_AHandicapsBase
{
	
	
	#region Properties
		
	public virtual string codice{ get; set; }
	public virtual bool ilavoro{ get; set; }
	public virtual bool iguerra{ get; set; }
	public virtual string mprof{ get; set; }
	public virtual string icivile{ get; set; }
	public virtual string ahandicaps{ get; set; }
	#endregion
	
	#region Functions
	
	protected bool base_IsValid()
    { 
        if (string.IsNullOrEmpty(Convert.ToString(this.codice))) 
            return false; 
        return true;
    }
	#endregion
}
