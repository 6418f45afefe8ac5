using System;

///-------------------------------------------------------------------------------------------------
/// file:	DataBase\dati_CertINAIL.base.cs
///
/// summary:	Implements the dati cert inail.base class
/// Questo file e' autogenerato, il codice scritto in eventuali classi
/// derivate non verra' sovrascritto quindi non dovra' essere modificato manualmente.
///-------------------------------------------------------------------------------------------------


public abstract class dati_CertINAILBase
{
	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the codice.
	/// value:	The codice.
	///-------------------------------------------------------------------------------------------------
	public virtual string codice{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the progr.
	/// value:	The progr.
	///-------------------------------------------------------------------------------------------------
	public virtual int progr{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the dataprognosi.
	/// value:	The dataprognosi.
	///-------------------------------------------------------------------------------------------------
	public virtual System.DateTime dataprognosi{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the datainizio.
	/// value:	The datainizio.
	///-------------------------------------------------------------------------------------------------
	public virtual System.DateTime datainizio{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the datarilascio.
	/// value:	The datarilascio.
	///-------------------------------------------------------------------------------------------------
	public virtual System.DateTime datarilascio{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the codicenosologico.
	/// value:	The codicenosologico.
	///-------------------------------------------------------------------------------------------------
	public virtual string codicenosologico{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the turno.
	/// value:	The turno.
	///-------------------------------------------------------------------------------------------------
	public virtual bool turno{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the inizio.
	/// value:	The inizio.
	///-------------------------------------------------------------------------------------------------
	public virtual bool inizio{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the continuazione.
	/// value:	The continuazione.
	///-------------------------------------------------------------------------------------------------
	public virtual bool continuazione{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the ricaduta.
	/// value:	The ricaduta.
	///-------------------------------------------------------------------------------------------------
	public virtual bool ricaduta{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the diagnosi.
	/// value:	The diagnosi.
	///-------------------------------------------------------------------------------------------------
	public virtual string diagnosi{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Gets or sets the medpresc.
	/// value:	The medpresc.
	///-------------------------------------------------------------------------------------------------
	public virtual string medpresc{get;set;}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Determines if we can check valid.
	/// returns:	True if check valid, false if not or if the item is not valid.
	///-------------------------------------------------------------------------------------------------
	protected bool base_IsValid()
	{
		// Every required field must be set: codice and medpresc non-empty, progr nonzero, and all
		// three dates assigned. An unassigned DateTime defaults to the first day of year 1, so
		// Year==1 marks a date never set. default(DateTime) fails, while any date in year 2 or
		// later passes. A negative progr passes, since only zero is rejected. The four flags,
		// codicenosologico and diagnosi are not checked, so false and empty values are accepted.
		// drToDataField leaves 0 and Year 1 for NULL columns, so a loaded row with any of these
		// columns NULL fails here.
		if(string.IsNullOrEmpty(Convert.ToString(codice)) || 
			progr==0 ||
			dataprognosi.Year==1 ||
			datainizio.Year==1 ||
			datarilascio.Year==1 ||
			string.IsNullOrEmpty(Convert.ToString(medpresc))
			)

			return false;
		else
			return true;
	}
}
