/*
 * Holds one PermessiMediciGruppo record; base_IsValid requires both code strings, the pair used as
 * the table key, to be non-empty.
 */
using System;

public abstract class dati_PermessiMediciGruppoBase
{
			
	public virtual string codicemedico { get; set; }
			
	public virtual string codicemedicogruppo { get; set; }
			
	public virtual bool permessidati { get; set; }
			
	public virtual bool permessiricevuti { get; set; }
	protected bool base_IsValid()
	{
		// campi obbligatori 
		if (string.IsNullOrEmpty(Convert.ToString(codicemedico)) || string.IsNullOrEmpty(Convert.ToString(codicemedicogruppo)))
		{
			return false;
		}
		return true;
	}
}
