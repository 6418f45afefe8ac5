using System;

///-------------------------------------------------------------------------------------------------
/// file:	DataBase\dati_CertifMod.base.cs
///
/// summary:	Implements the dati certif mod.base class
/// Questo file e' autogenerato, il codice scritto in eventuali classi
/// derivate non verra' sovrascritto quindi non dovra' essere modificato manualmente.
///-------------------------------------------------------------------------------------------------


public abstract class dati_CertifModBase
{
	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the nome.
	/// value:	The nome.
	///-------------------------------------------------------------------------------------------------
	public virtual string nome{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the testo.
	/// value:	The testo.
	///-------------------------------------------------------------------------------------------------
	public virtual string testo{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets information describing the codmed.
	/// value:	Information describing the codmed.
	///-------------------------------------------------------------------------------------------------
	public virtual string codmed{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Determines if we can check valid.
	/// returns:	True if check valid, false if not or if the item is not valid.
	///-------------------------------------------------------------------------------------------------
	protected bool base_IsValid()
	{
		// A template needs a name and a doctor code, the two parts of its key, while testo may be
		// empty. A null or empty nome or codmed makes the item unsavable. Because drToDataField
		// turns NULL columns into empty strings, a row with a NULL Nome or CodMed also fails here.
		if(string.IsNullOrEmpty(Convert.ToString(nome)) || 
			string.IsNullOrEmpty(Convert.ToString(codmed))
			)

			return false;
		else
			return true;
	}
}
