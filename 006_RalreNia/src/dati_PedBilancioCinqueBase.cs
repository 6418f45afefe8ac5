/*
 * Holds one PedBilancioCinque record as virtual settable properties, one per table column apart
 * from TIME_UPDATE, USER_UPDATE and TIME_SINC. base_IsValid lets derived classes check that the
 * key, the code and every int field are filled.
 */
using System;

public abstract class dati_PedBilancioCinqueBase
{
    public virtual Guid uid { get; set; }
    public virtual string codice { get; set; }
    public virtual DateTime datacomp { get; set; }
    public virtual string alimspec { get; set; }
    public virtual int fluoro { get; set; }
    public virtual string peso { get; set; }
    public virtual string percpeso { get; set; }
    public virtual string lunghezza { get; set; }
    public virtual string perclunghezza { get; set; }
    public virtual string circcranica { get; set; }
    public virtual string perccirccranica { get; set; }
    public virtual int esamob { get; set; }
    public virtual string elemril { get; set; }
    public virtual int svilpsicmot { get; set; }
    public virtual string svilpsicmotnota { get; set; }
    public virtual int parole { get; set; }
    public virtual int comandi { get; set; }
    public virtual string comandinota { get; set; }
    public virtual int autotrasp { get; set; }
    public virtual int promallseno { get; set; }
    public virtual int annegamento { get; set; }
    public virtual int ustioni { get; set; }
    public virtual int vaccdate { get; set; }
    public virtual int promalimsana { get; set; }
    public virtual int igieneorale { get; set; }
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
    public virtual int favolealtavoce { get; set; }
    
	
    /// <summary>
    /// Returns false when uid is Guid.Empty, codice is null or empty, or any of the 18 int fields
    /// is 0; negative ints pass. No other text field and no date is checked. A record with every
    /// int at 1 and a blank peso is therefore valid. A row whose FumoCasa is NULL loads with
    /// fumocasa 0 and fails.
    /// </summary>
    protected bool base_IsValid()
    {
        if (
            uid == Guid.Empty ||
			string.IsNullOrEmpty(Convert.ToString(codice)) ||
			fluoro == 0 ||
			esamob == 0 ||
			svilpsicmot == 0 ||
			parole == 0 ||
			comandi == 0 ||
			autotrasp == 0 ||
			promallseno == 0 ||
			annegamento == 0 ||
			ustioni == 0 ||
			vaccdate == 0 ||
			promalimsana == 0 ||
			igieneorale == 0 ||
			conclusione == 0 ||
			ricoveri == 0 ||
			prsoccorso == 0 ||
			fumocasa == 0 ||
			previncidenti == 0 ||
			favolealtavoce == 0)
            {
                return false;
            }
        return true;
    }
}
