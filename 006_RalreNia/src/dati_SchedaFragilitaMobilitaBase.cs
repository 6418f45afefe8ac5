/*
 * Holds one mobility-fragility record: six Int32 auto-properties that default to 0 and the cf
 * string, mapped to and from rows by SchedaFragilitaMobilitaBase.
 */
using System;

public abstract class dati_SchedaFragilitaMobilitaBase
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
	
	
	
	public virtual Int32 trasferimento
		  {
		get;
		set;
	} //prop.trasferimento 
	
	
	
	public virtual Int32 deambulazione
		  {
		get;
		set;
	} //prop.deambulazione 
	
	
	
	public virtual Int32 carrozzina
		  {
		get;
		set;
	} //prop.carrozzina 
	
	
	
	public virtual Int32 scale
		  {
		get;
		set;
	} //prop.scale 
	
	
	
	public virtual String cf
		  {
		get;
		set;
	} //prop.cf 
	
	
	
	/// <summary>
	/// Valid only with a nonzero codice and anno and a nonempty cf. The four mobility scores are
	/// not checked.
	/// </summary>
	protected Boolean base_IsValid ()
	{
		
		if ( (codice == 0) || (anno == 0) || (string.IsNullOrEmpty(Convert.ToString(cf)) ) )
		{
			return false;
		} //if 
		
		
		
		return true; 
	} //funz.base_IsValid 
	
} //dati_SchedaFragilitaMobilitaBase 
