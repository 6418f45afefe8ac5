/*
 * Holds the fields of one Ticket row, with a check that its key and other required fields are set.
 */
using System;

public abstract class dati_TicketBase
{
	public virtual string codice {get; set;}
	public virtual int pr {get; set;}
	public virtual string patologia {get; set;}
	public virtual DateTime scadenza {get; set;}
	public virtual string numero {get; set;}
	public virtual string codese {get; set;}
	public virtual string tipo {get; set;}
	public virtual string reddito {get; set;}
	public virtual DateTime datainizio {get; set;}
	public virtual string utenteinserimento {get; set;}
    public virtual string note { get; set; }

    /// <summary>
    /// Returns false when codice, patologia, numero or codese is null or empty, when pr is 0, or
    /// when scadenza is still the DateTime default in year 1. The fields tipo, reddito, datainizio,
    /// utenteinserimento and note are optional.
    /// </summary>
    protected bool base_IsValid()
    {
        if (String.IsNullOrEmpty(Convert.ToString(this.codice)) ||
		 this.pr == 0 ||
		 String.IsNullOrEmpty(Convert.ToString(this.patologia)) ||
		 this.scadenza.Year == 1 ||
		 String.IsNullOrEmpty(Convert.ToString(this.numero)) ||
		 String.IsNullOrEmpty(Convert.ToString(this.codese))  )
            return false;

        return true;
    }

}
