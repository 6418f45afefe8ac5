/*
 * Holds the fields of one TicketCancellati row, keyed by uid, with a check of its required fields.
 */
using System;

public abstract class dati_TicketCancellatiBase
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
	public virtual string utentecancellazione {get; set;}
	public virtual DateTime datacancellazione {get; set;}
	public virtual Guid uid {get; set;}

    /// <summary>
    /// Requires a non-empty codice and a nonzero pr alongside the uid condition. Patologia,
    /// scadenza and every other field may be left unset.
    /// </summary>
    protected bool base_IsValid()
    {
        if (String.IsNullOrEmpty(Convert.ToString(this.codice)) ||
		 this.pr == 0 ||
		 String.IsNullOrEmpty(Convert.ToString(this.uid))  )
            return false;

        return true;
    }

}
