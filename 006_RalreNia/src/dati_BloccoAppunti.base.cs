using System;

///-------------------------------------------------------------------------------------------------
/// file:	DataBase\dati_BloccoAppunti.base.cs
///
/// summary:	Implements the dati blocco appunti.base class
/// Questo file e' autogenerato, il codice scritto in eventuali classi
/// derivate non verra' sovrascritto quindi non dovra' essere modificato manualmente.
///-------------------------------------------------------------------------------------------------


public abstract class dati_BloccoAppuntiBase
{
	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the uid.
	/// value:	The uid.
	///-------------------------------------------------------------------------------------------------
	public virtual System.Guid uid{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the codice.
	/// value:	The codice.
	///-------------------------------------------------------------------------------------------------
	public virtual string codice{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the note.
	/// value:	The note.
	///-------------------------------------------------------------------------------------------------
	public virtual string note{get;set;}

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
		// Saving is refused when codice or codmed is null or empty. Convert.ToString keeps a null
		// string null, so IsNullOrEmpty covers both cases. drToDataField turns NULL columns into
		// empty strings, so an item loaded from a row with a NULL Codice or CodMed fails this
		// check and cannot be saved back unchanged.
		if(uid == Guid.Empty || 
			string.IsNullOrEmpty(Convert.ToString(codice)) || 
			string.IsNullOrEmpty(Convert.ToString(codmed))
			)

			return false;
		else
			return true;
	}
}
