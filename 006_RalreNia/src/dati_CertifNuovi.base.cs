using System;

///-------------------------------------------------------------------------------------------------
/// file:	DataBase\dati_CertifNuovi.base.cs
///
/// summary:	Implements the dati certif nuovi.base class
/// Questo file e' autogenerato, il codice scritto in eventuali classi
/// derivate non verra' sovrascritto quindi non dovra' essere modificato manualmente.
///-------------------------------------------------------------------------------------------------


public abstract class dati_CertifNuoviBase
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
	/// summary:	Gets or sets the data.
	/// value:	The data.
	///-------------------------------------------------------------------------------------------------
	public virtual System.DateTime data{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the certificato.
	/// value:	The certificato.
	///-------------------------------------------------------------------------------------------------
	public virtual string certificato{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the testo.
	/// value:	The testo.
	///-------------------------------------------------------------------------------------------------
	public virtual string testo{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the cancellato.
	/// value:	The cancellato.
	///-------------------------------------------------------------------------------------------------
	public virtual bool cancellato{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the datacanc.
	/// value:	The datacanc.
	///-------------------------------------------------------------------------------------------------
	public virtual System.DateTime datacanc{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Determines if we can check valid.
	/// returns:	True if check valid, false if not or if the item is not valid.
	///-------------------------------------------------------------------------------------------------
	protected bool base_IsValid()
	{
		// Only uid and codice take part in this check. Data, certificato, testo, cancellato and
		// datacanc are not examined, so an item whose dates were never assigned still passes. An
		// unassigned DateTime has Year 1, which drToDataField also leaves for a NULL Data or
		// DataCanc. A null or empty codice fails, including one read back as "" from a NULL
		// column.
		if(uid == Guid.Empty || 
			string.IsNullOrEmpty(Convert.ToString(codice))
			)

			return false;
		else
			return true;
	}
}
