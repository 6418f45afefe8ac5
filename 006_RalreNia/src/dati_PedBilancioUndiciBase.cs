/*
 * Holds one record's fields as settable properties and decides whether the record is complete
 * enough to save. base_IsValid requires a non-empty uid and codice and a nonzero value in every
 * Int32 property, while datacomp and the other string properties are not checked.
 */
using System;
using System.Data.SqlClient;
using Talbeza.DataFiles;

public abstract class dati_PedBilancioUndiciBase
{
	/// <summary>
	/// uid serves as the record's key, and base_IsValid treats Guid.Empty as unset.
	/// </summary>
	public virtual System.Guid uid { get; set; }	
	public virtual System.String codice { get; set; }	
	/// <summary>
	/// datacomp is not validated, so default(DateTime) passes.
	/// </summary>
	public virtual System.DateTime datacomp { get; set; }	
	public virtual System.String comune { get; set; }	
	public virtual System.String alimspec { get; set; }	
	/// <summary>
	/// Measurements such as peso, lunghezza and pressione are strings, and base_IsValid places no
	/// format or range rule on them.
	/// </summary>
	public virtual System.String peso { get; set; }	
	public virtual System.String percpeso { get; set; }	
	public virtual System.String lunghezza { get; set; }	
	public virtual System.String perclunghezza { get; set; }	
	public virtual System.String pressione { get; set; }	
	public virtual System.String frecard { get; set; }	
	public virtual System.String testicoli { get; set; }	
	public virtual System.Int32 soffi { get; set; }	
	public virtual System.Int32 telarca { get; set; }	
	public virtual System.Int32 pubarca { get; set; }	
	public virtual System.Int32 esamob { get; set; }	
	public virtual System.String elemril { get; set; }	
	public virtual System.Int32 scoliosi { get; set; }	
	public virtual System.Int32 arti { get; set; }	
	public virtual System.Int32 carie { get; set; }	
	public virtual System.Int32 alvo { get; set; }	
	public virtual System.Int32 td { get; set; }	
	public virtual System.Int32 epb { get; set; }	
	public virtual System.Int32 svilpsicmot { get; set; }	
	public virtual System.String svilpsicmotnota { get; set; }	
	public virtual System.Int32 diffscol { get; set; }	
	public virtual System.String diffscolnota { get; set; }	
	public virtual System.Int32 fisica { get; set; }	
	public virtual System.Int32 autotrasp { get; set; }	
	public virtual System.Int32 gin { get; set; }	
	public virtual System.Int32 casco { get; set; }	
	public virtual System.Int32 anneg { get; set; }	
	public virtual System.Int32 elett { get; set; }	
	public virtual System.Int32 promalimsana { get; set; }	
	public virtual System.Int32 alcool { get; set; }	
	public virtual System.Int32 tv { get; set; }	
	public virtual System.Int32 giochi { get; set; }	
	public virtual System.Int32 adescamento { get; set; }	
	public virtual System.Int32 igieneorale { get; set; }	
	public virtual System.Int32 ses { get; set; }	
	public virtual System.Int32 conclusione { get; set; }	
	public virtual System.Int32 ricoveri { get; set; }	
	public virtual System.String ricoverinota { get; set; }	
	public virtual System.Int32 fumocasa { get; set; }	
	public virtual System.Int32 previncidenti { get; set; }	
	public virtual System.Int32 sostegno { get; set; }	
	public virtual System.Int32 vaccini { get; set; }	
	public virtual System.Int32 occlusioni { get; set; }	
	public virtual System.Int32 varicocele { get; set; }	

	/// <summary>
	/// Returns false if any required field is unset; the checks only read properties, so their
	/// order does not change the result.
	/// </summary>
	protected bool base_IsValid()
	{
		// Convert.ToString returns a string argument unchanged, so both a null and an empty codice
		// fail. Zero is the only int value rejected, so -1 or any other nonzero number passes.
		// Example: a newly created object fails at once because uid is Guid.Empty.
		if (   uid == Guid.Empty  
			|| string.IsNullOrEmpty(Convert.ToString(codice)) 
			|| soffi == 0
			|| telarca == 0
			|| pubarca == 0
			|| esamob == 0
			|| scoliosi == 0
			|| arti == 0
			|| carie == 0
			|| alvo == 0
			|| td == 0
			|| epb == 0
			|| svilpsicmot == 0
			|| diffscol == 0
			|| fisica == 0
			|| autotrasp == 0
			|| gin == 0
			|| casco == 0
			|| anneg == 0
			|| elett == 0
			|| promalimsana == 0
			|| alcool == 0
			|| tv == 0
			|| giochi == 0
			|| adescamento == 0
			|| igieneorale == 0
			|| ses == 0
			|| conclusione == 0
			|| ricoveri == 0
			|| fumocasa == 0
			|| previncidenti == 0
			|| sostegno == 0
			|| vaccini == 0
			|| occlusioni == 0
			|| varicocele == 0
		)
		{
			return false;
		}
		return true;
	}
}
