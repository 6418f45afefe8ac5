/*
 * Holds the fields of one Tunner row. Only codice must be non-empty for it to be valid, so ff and
 * both heights may be empty or 0.
 */
using System;

public abstract class dati_TunnerBase
{
	public virtual string codice {get; set;}
	public virtual string ff {get; set;}
	public virtual double altezzapadre {get; set;}
	public virtual double altezzamadre {get; set;}

    protected bool base_IsValid()
    {
        if (String.IsNullOrEmpty(Convert.ToString(this.codice))  )
            return false;

        return true;
    }

}
