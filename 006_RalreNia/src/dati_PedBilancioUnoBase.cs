/*
 * Holds one record's fields as properties named after the columns that PedBilancioUnoBase reads
 * and writes, and checks whether the record is complete before saving. base_IsValid needs a
 * non-empty uid and codice and nonzero values in sixteen of the seventeen Int32 properties.
 */
using System;
using System.Data.SqlClient;
using Talbeza.DataFiles;

public abstract class dati_PedBilancioUnoBase
{
	public virtual System.Guid uid { get; set; }	
	public virtual System.String codice { get; set; }	
	public virtual System.DateTime datacomp { get; set; }	
	public virtual System.Int32 conspe { get; set; }	
	public virtual System.String conspenota { get; set; }	
	/// <summary>
	/// alimentazione is the one Int32 property that base_IsValid leaves out, so 0 passes here.
	/// </summary>
	public virtual System.Int32 alimentazione { get; set; }	
	public virtual System.String peso { get; set; }	
	public virtual System.String percpeso { get; set; }	
	public virtual System.String lunghezza { get; set; }	
	public virtual System.String perclunghezza { get; set; }	
	public virtual System.String circcranica { get; set; }	
	public virtual System.String perccirccranica { get; set; }	
	public virtual System.Int32 esamob { get; set; }	
	public virtual System.String elemril { get; set; }	
	public virtual System.Int32 ortolani { get; set; }	
	public virtual System.Int32 retina { get; set; }	
	public virtual System.Int32 svilpsicmot { get; set; }	
	public virtual System.String svilpsicmotnota { get; set; }	
	public virtual System.Int32 reazionerum { get; set; }	
	public virtual System.Int32 autotrasp { get; set; }	
	public virtual System.Int32 promallseno { get; set; }	
	public virtual System.Int32 illcalvacc { get; set; }	
	public virtual System.Int32 possonno { get; set; }	
	public virtual System.Int32 conclusione { get; set; }	
	public virtual System.String problemirilint { get; set; }	
	public virtual System.String problemirilcro { get; set; }	
	public virtual System.Int32 testudito { get; set; }	
	public virtual System.Int32 secondolivello { get; set; }	
	public virtual System.Int32 allattamentoric { get; set; }	
	public virtual System.Int32 dormesupino { get; set; }	
	public virtual System.Int32 fumocasa { get; set; }	

	/// <summary>
	/// Zero is the only value treated as missing; datacomp and every string except codice go
	/// unchecked. Example: with conspe = 0 the method returns false even when every other field is
	/// set.
	/// </summary>
	protected bool base_IsValid()
	{
		if (   uid == Guid.Empty  
			|| string.IsNullOrEmpty(Convert.ToString(codice)) 
			|| conspe == 0
			|| esamob == 0
			|| ortolani == 0
			|| retina == 0
			|| svilpsicmot == 0
			|| reazionerum == 0
			|| autotrasp == 0
			|| promallseno == 0
			|| illcalvacc == 0
			|| possonno == 0
			|| conclusione == 0
			|| testudito == 0
			|| secondolivello == 0
			|| allattamentoric == 0
			|| dormesupino == 0
			|| fumocasa == 0
		)
		{
			return false;
		}
		return true;
	}
}
