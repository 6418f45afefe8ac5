/*
 * Holds one functional-fragility record as virtual auto-properties: nine Int32 fields that default
 * to 0 and the cf string. SchedaFragilitaFunzionaleBase fills and stores these properties.
 */
using System;

public abstract class dati_SchedaFragilitaFunzionaleBase
{

	//Proprietà di classe
	public virtual Int32 codice
		  {
		get;
		set;
	} //prop.codice 
	
	
	
	public virtual Int32 anno
		  {
		get;
		set;
	} //prop.anno 
	
	
	
	public virtual Int32 alimentazione
		  {
		get;
		set;
	} //prop.alimentazione 
	
	
	
	public virtual Int32 bagnodoccia
		  {
		get;
		set;
	} //prop.bagnodoccia 
	
	
	
	public virtual Int32 igienepersonale
		  {
		get;
		set;
	} //prop.igienepersonale 
	
	
	
	public virtual Int32 abbigliamento
		  {
		get;
		set;
	} //prop.abbigliamento 
	
	
	
	public virtual Int32 continenzaintestinale
		  {
		get;
		set;
	} //prop.continenzaintestinale 
	
	
	
	public virtual Int32 continenzaurinaria
		  {
		get;
		set;
	} //prop.continenzaurinaria 
	
	
	
	public virtual Int32 utilizzogabinetto
		  {
		get;
		set;
	} //prop.utilizzogabinetto 
	
	
	
	public virtual String cf
		  {
		get;
		set;
	} //prop.cf 
	
	
	
	/// <summary>
	/// Accepts a record only when codice and anno are nonzero and cf is neither null nor empty. The
	/// scored fields are not checked, so a record with all scores at 0 passes, while codice 3 with
	/// anno 0 fails.
	/// </summary>
	protected Boolean base_IsValid ()
	{
		
		if ( (codice == 0) || (anno == 0) || (string.IsNullOrEmpty(Convert.ToString(cf)) ) )
		{
			return false;
		} //if 
		
		
		
		return true; 
	} //funz.base_IsValid 
	
} //dati_SchedaFragilitaFunzionaleBase 
