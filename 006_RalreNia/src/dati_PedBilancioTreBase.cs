/*
 * Holds the fields of one PedBilancioTre record as virtual properties named after the table
 * columns in lower case, and checks in base_IsValid that the required ones are filled in. Zero,
 * Guid.Empty and null or empty text count as unset, which is how a newly constructed instance of
 * this class starts.
 */
using System;

public abstract class dati_PedBilancioTreBase
{
    /// <summary>
    /// Integer fields start at 0 and text fields at null until set. drToDataField fills them from a
    /// row, and inserisci and modifica bind them back. Because the properties are virtual,
    /// base_IsValid reads any override a subclass supplies.
    /// </summary>
    public virtual Guid uid { get; set; }
    public virtual string codice { get; set; }
    public virtual DateTime datacomp { get; set; }
    public virtual int conspe { get; set; }
    public virtual string conspenota { get; set; }
    public virtual int alimentazione { get; set; }
    public virtual int svezzamento { get; set; }
    public virtual string svezzmesi { get; set; }
    public virtual int ferro { get; set; }
    public virtual int vitamine { get; set; }
    public virtual string peso { get; set; }
    public virtual string percpeso { get; set; }
    public virtual string lunghezza { get; set; }
    public virtual string perclunghezza { get; set; }
    public virtual string circcranica { get; set; }
    public virtual string perccirccranica { get; set; }
    public virtual int esamob { get; set; }
    public virtual int reazionerum { get; set; }
    public virtual int luci { get; set; }
    public virtual int strabismo { get; set; }
    public virtual string elemril { get; set; }
    public virtual int ecografia { get; set; }
    public virtual int ecografiatipo { get; set; }
    public virtual int svilpsicmot { get; set; }
    public virtual string svilpsicmotnota { get; set; }
    public virtual int autotrasp { get; set; }
    public virtual int promallseno { get; set; }
    public virtual int annegamento { get; set; }
    public virtual int vaccdate { get; set; }
    public virtual int promalimsana { get; set; }
    public virtual int conclusione { get; set; }
    public virtual string problemirilevanti { get; set; }
    public virtual int ricoveri { get; set; }
    public virtual string ricoverinota { get; set; }
    public virtual int prsoccorso { get; set; }
    public virtual string prsoccorsonota { get; set; }
    public virtual int allattamentoric { get; set; }
    public virtual int dormesupino { get; set; }
    public virtual int fumocasa { get; set; }
    public virtual int previncidenti { get; set; }
    public virtual int favolealtavoce { get; set; }


    /// <summary>
    /// Returns false when uid is Guid.Empty, codice is null or empty, or any of the 23 integer
    /// fields listed is 0. alimentazione, ecografiatipo, datacomp and every text field other than
    /// codice are not checked, and negative numbers pass. For example, conspe = 2 passes when the
    /// other listed fields are set, while conspe = 0 fails whatever else holds.
    /// </summary>
    protected bool base_IsValid()
    {
        if (uid == Guid.Empty || string.IsNullOrEmpty(Convert.ToString(codice)) ||
		   conspe == 0 || 
		   svezzamento == 0 || 
		   ferro == 0 || 
		   vitamine == 0 || 
		   esamob == 0 || 
		   reazionerum == 0 || 
		   luci == 0 || 
		   strabismo == 0 || 
		   ecografia == 0 || 
		   svilpsicmot == 0 || 
		   autotrasp == 0 || 
		   promallseno == 0 || 
		   annegamento == 0 || 
		   vaccdate == 0 || 
		   promalimsana == 0 || 
		   conclusione == 0 || 
		   ricoveri == 0 || 
		   prsoccorso == 0 || 
		   allattamentoric == 0 || 
		   dormesupino == 0 || 
		   fumocasa == 0 || 
		   previncidenti == 0 || 
		   favolealtavoce == 0 ) return false;
        
        return true;
    }
}
