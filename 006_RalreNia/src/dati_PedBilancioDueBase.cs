/*
 * Holds one PedBilancioDue record as virtual properties, one for each column the data-access class
 * reads and writes. base_IsValid gives derived classes a protected check they can build on.
 */
using System;

public abstract class dati_PedBilancioDueBase {

	/*
		+----------------------------------------------+
		|  PROPIETA'                                   |
		+----------------------------------------------+
	*/
	public virtual Guid uid { get; set; }
	public virtual string codice { get; set; }
	/// <summary>
	/// Non-nullable, so when the DataComp column is NULL the reader leaves this property at the
	/// value the object started with.
	/// </summary>
	public virtual DateTime datacomp { get; set; }
	public virtual int conspe { get; set; }
	public virtual string conspenota { get; set; }
	public virtual int alimentazione { get; set; }
	public virtual string peso { get; set; }
	public virtual string percpeso { get; set; }
	public virtual string lunghezza { get; set; }
	public virtual string perclunghezza { get; set; }
	public virtual string circcranica { get; set; }
	public virtual string perccirccranica { get; set; }
	public virtual int esamob { get; set; }
	public virtual string elemril { get; set; }
	public virtual int abduzione { get; set; }
	public virtual int ecografia { get; set; }
	public virtual int ecografiatipo { get; set; }
	public virtual int svilpsicmot { get; set; }
	public virtual string svilpsicmotnota { get; set; }
	public virtual int reazionerum { get; set; }
	public virtual int suoni { get; set; }
	public virtual int luci { get; set; }
	public virtual int autotrasp { get; set; }
	public virtual int promallseno { get; set; }
	public virtual int vaccinazioni { get; set; }
	public virtual int conclusione { get; set; }
	public virtual string problemirilint { get; set; }
	public virtual int ricoveri { get; set; }
	public virtual string ricoverinota { get; set; }
	public virtual int prsoccorso { get; set; }
	public virtual string prsoccorsonota { get; set; }
	public virtual int allattamentoric { get; set; }
	public virtual int dormesupino { get; set; }
	public virtual int fumocasa { get; set; }


	/*
		+----------------------------------------------+
		|  VALIDAZIONE                                 |
		+----------------------------------------------+
	*/
	protected bool base_IsValid() {
	
		// Rejects the record when codice is null or empty, or when any of the seventeen listed int
		// fields is zero, so zero marks those fields as not filled in. alimentazione and
		// ecografiatipo are not listed, and neither are the text fields other than codice or
		// datacomp, so those fields pass with any value. For example, conspe = 3 with luci = 0
		// returns false.
		if (
			string.IsNullOrEmpty(Convert.ToString(this.uid)) || 
			string.IsNullOrEmpty(Convert.ToString(this.codice)) || 
			this.conspe == 0 || 
			this.esamob == 0 || 
			this.abduzione == 0 || 
			this.ecografia == 0 || 
			this.svilpsicmot == 0 || 
			this.reazionerum == 0 || 
			this.suoni == 0 || 
			this.luci == 0 || 
			this.autotrasp == 0 || 
			this.promallseno == 0 || 
			this.vaccinazioni == 0 || 
			this.conclusione == 0 || 
			this.ricoveri == 0 || 
			this.prsoccorso == 0 || 
			this.allattamentoric == 0 || 
			this.dormesupino == 0 || 
			this.fumocasa == 0
			) { return false;
		}

		return true;

	}



}
