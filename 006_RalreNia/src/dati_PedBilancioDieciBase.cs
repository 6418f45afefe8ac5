/*
 * Holds one PedBilancioDieci record as virtual auto-properties, one for each column
 * PedBilancioDieciBase writes except TIME_UPDATE, USER_UPDATE and TIME_SINC, and checks whether
 * the record is complete enough to save. PedBilancioDieciBase fills these properties from rows and
 * sends them back as command parameters.
 */
using System;
using System.Xml.Serialization;

public abstract class dati_PedBilancioDieciBase 
{
	
	public virtual System.Guid uid {get; set;}
	public virtual string codice {get; set;}
	public virtual System.DateTime datacomp {get; set;}
	public virtual string comune {get; set;}
	public virtual string alimspec {get; set;}
	public virtual string peso {get; set;}
	public virtual string percpeso {get; set;}
	public virtual string lunghezza {get; set;}
	public virtual string perclunghezza {get; set;}
	public virtual string pressione {get; set;}
	public virtual string frecard {get; set;}
	public virtual int soffi {get; set;}
	public virtual int telarca {get; set;}
	public virtual int pubarca {get; set;}
	public virtual int esamob {get; set;}
	public virtual string elemril {get; set;}
	public virtual int scoliosi {get; set;}
	public virtual int carie {get; set;}
	public virtual int dent {get; set;}
	public virtual int nott {get; set;}
	public virtual int alvo {get; set;}
	public virtual int fluoro {get; set;}
	public virtual int svilpsicmot {get; set;}
	public virtual string svilpsicmotnota {get; set;}
	public virtual int diffscol {get; set;}
	public virtual string diffscolnota {get; set;}
	public virtual int fisica {get; set;}
	public virtual int autotrasp {get; set;}
	public virtual int ustioni {get; set;}
	public virtual int casco {get; set;}
	public virtual int elett {get; set;}
	public virtual int promalimsana {get; set;}
	public virtual int tv {get; set;}
	public virtual int adescamento {get; set;}
	public virtual int igieneorale {get; set;}
	public virtual int conclusione {get; set;}
	public virtual int ricoveri {get; set;}
	public virtual string ricoverinota {get; set;}
	public virtual int fumocasa {get; set;}
	public virtual int previncidenti {get; set;}
	public virtual int sostegno {get; set;}
	public virtual int tempitvpc {get; set;}

	/// <summary>
	/// Returns false when uid is Guid.Empty, codice is null or empty, or any of the 27 int
	/// properties is 0; datacomp and the other strings are not checked, and negative ints pass.
	/// Example: an object with uid and codice set but soffi left at 0 returns false.
	/// </summary>
	protected bool base_IsValid()
	{
		if(	uid == Guid.Empty ||
		string.IsNullOrEmpty(Convert.ToString(codice)) ||
		soffi == 0 ||
		telarca == 0 ||
		pubarca == 0 ||
		esamob == 0 ||
		scoliosi == 0 ||
		carie == 0 ||
		dent == 0 ||
		nott == 0 ||
		alvo == 0 ||
		fluoro == 0 ||
		svilpsicmot == 0 ||
		diffscol == 0 ||
		fisica == 0 ||
		autotrasp == 0 ||
		ustioni == 0 ||
		casco == 0 ||
		elett == 0 ||
		promalimsana == 0 ||
		tv == 0 ||
		adescamento == 0 ||
		igieneorale == 0 ||
		conclusione == 0 ||
		ricoveri == 0 ||
		fumocasa == 0 ||
		previncidenti == 0 ||
		sostegno == 0 ||
		tempitvpc == 0)
		{
			return false;
		}
		return true;
	}
}
