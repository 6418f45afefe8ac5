/*
 * Holds one record of [ImmaginiScannerizzate]. base_IsValid needs a uid other than Guid.Empty and
 * a codice that is neither null nor empty.
 */
using System;
using System.Data.SqlClient;
using System.Web;
using System.Data.SqlTypes;

public abstract class dati_ImmaginiScannerizzateBase
{
	public virtual System.Guid uid { get; set;}

	public virtual string codice { get; set;}

	public virtual string tipo { get; set;}

	public virtual string nomedocumento { get; set;}

	public virtual string estensione { get; set;}

	protected bool base_IsValid()
	{
		if (uid == Guid.Empty || string.IsNullOrEmpty(Convert.ToString(codice))) return false;
		return true;
	}
}
