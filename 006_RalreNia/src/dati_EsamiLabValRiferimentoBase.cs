/*
 * Holds one EsamiLabValRiferimento record as settable virtual properties mirroring the table
 * columns. base_IsValid rejects it when codice is null or empty, or when priorita is 0.
 */
using System;

public abstract class dati_EsamiLabValRiferimentoBase
{
    public virtual String codice { get; set; }
	public virtual String descrizione { get; set; }
	public virtual String prezzo { get; set; }
	public virtual Int32 ticket { get; set; }
	public virtual Int32 coderis { get; set; }
	public virtual Double maxuomo { get; set; }
	public virtual Double minuomo { get; set; }
	public virtual Double maxdonna { get; set; }
	public virtual Double mindonna { get; set; }
	public virtual String unitàmisura { get; set; }
	public virtual Boolean sub { get; set; }
	public virtual String descalias { get; set; }
	public virtual String note { get; set; }
	public virtual Int32 priorita { get; set; }
	
	protected bool base_IsValid()
	{
// Convert.ToString of a Boolean gives "True" or "False", so the sub test never fails; only codice
// and priorita decide.
if ((String.IsNullOrEmpty(Convert.ToString(codice)) || String.IsNullOrEmpty(Convert.ToString(sub)) || priorita == 0)) { return false; }
		
		return true;
	}

	
}
