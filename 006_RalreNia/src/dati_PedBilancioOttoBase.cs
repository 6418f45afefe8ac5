/*
 * Holds one PedBilancioOtto record as virtual auto-properties and checks whether it carries the
 * fields that must be set before saving. Text and measurement fields are strings. In the int
 * fields that base_IsValid checks, 0 counts as unset.
 */
using System;

/// <summary>
/// Every property is virtual, so a derived type can override any of them. No property checks its
/// value on set; checking happens only in base_IsValid.
/// </summary>
public abstract class dati_PedBilancioOttoBase
{
	public virtual Guid uid { get; set; }

	public virtual string codice { get; set; }

	public virtual DateTime datacomp { get; set; }

	public virtual string alimspec { get; set; }

	public virtual int fluoro { get; set; }

	/// <summary>
	/// peso through pressione are strings, not numbers, matching the VarChar parameters they are
	/// bound to when saving.
	/// </summary>
	public virtual string peso { get; set; }

	public virtual string percpeso { get; set; }

	public virtual string lunghezza { get; set; }

	public virtual string perclunghezza { get; set; }

	public virtual string circcranica { get; set; }

	public virtual string perccirccranica { get; set; }

	public virtual string pressione { get; set; }

	public virtual int esamob { get; set; }

	public virtual int sneller { get; set; }

	public virtual int cover { get; set; }

	public virtual int lang { get; set; }

	public virtual string elemril { get; set; }

	public virtual int svilpsicmot { get; set; }

	public virtual string svilpsicmotnota { get; set; }

	public virtual int autotrasp { get; set; }

	public virtual int annegamento { get; set; }

	public virtual int ustioni { get; set; }

	public virtual int casco { get; set; }

	public virtual int vaccdate { get; set; }

	public virtual int promalimsana { get; set; }

	public virtual int igieneorale { get; set; }

	public virtual int fisica { get; set; }

	public virtual int tv { get; set; }

	public virtual int conclusione { get; set; }

	public virtual string problemirilevanti { get; set; }

	public virtual int ricoveri { get; set; }

	public virtual string ricoverinota { get; set; }

	public virtual int prsoccorso { get; set; }

	public virtual string prsoccorsonota { get; set; }

	public virtual string cons1 { get; set; }

	public virtual string cons2 { get; set; }

	public virtual int fumocasa { get; set; }
	
	public virtual int previncidenti { get; set; }
	
	public virtual int spazzolino { get; set; }

	public virtual int tempitvpc { get; set; }


    /// <summary>
    /// Returns false at the first failed check: uid must not be Guid.Empty, codice must be
    /// non-empty, and each int field tested must be nonzero. datacomp, sneller, cover, lang and the
    /// string fields other than codice are never tested. Example: every int set to 1 except
    /// tempitvpc at 0 passes every check up to the last and returns false.
    /// </summary>
    protected bool base_IsValid()
    {
		if (uid == Guid.Empty)
            return false;
		// Convert.ToString returns a string argument unchanged, so both a null and an empty codice
		// fail here.
		if (String.IsNullOrEmpty(Convert.ToString(codice)))
            return false;
		if (fluoro == 0) 
            return false;

		if (esamob == 0) 
            return false;

		if (svilpsicmot == 0) 
            return false;

		if (autotrasp == 0) 
            return false;

		if (annegamento == 0) 
            return false;

		if (ustioni == 0) 
            return false;

		if (casco == 0) 
            return false;

		if (vaccdate == 0) 
            return false;

		if (promalimsana == 0) 
            return false;

		if (igieneorale == 0) 
            return false;

		if (fisica == 0) 
            return false;

		if (tv == 0) 
            return false;

		if (conclusione == 0) 
            return false;

		if (ricoveri == 0) 
            return false;

		if (prsoccorso == 0) 
            return false;
                                                                        
		if (fumocasa == 0) 
            return false;

		if (previncidenti == 0) 
            return false;
        
        if (spazzolino == 0) 
            return false;

		if (tempitvpc == 0) 
            return false;

		return true;
    }
}
