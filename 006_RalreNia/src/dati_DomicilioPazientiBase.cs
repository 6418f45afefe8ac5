/*
 * Holds one DomicilioPazienti record as settable virtual properties mirroring the table columns.
 * base_IsValid rejects a record only when domiciliocodice is null or empty, because the data
 * access code looks rows up by that code.
 */
using System;

public abstract class dati_DomicilioPazientiBase
{
    public virtual String domiciliocodice { get; set; }
	public virtual String domiciliocognome { get; set; }
	public virtual String domicilionome { get; set; }
	public virtual String domicilioindirizzo { get; set; }
	public virtual String domiciliocomune { get; set; }
	public virtual String domiciliocap { get; set; }
	public virtual String domicilioprovincia { get; set; }
	public virtual String domicilioemailuno { get; set; }
	public virtual String domicilioemaildue { get; set; }
	public virtual String domicilioemailtre { get; set; }
	public virtual Int32 domicilioinvitobilancio { get; set; }
	public virtual DateTime domicilioinvitobilanciodata { get; set; }
	
	protected bool base_IsValid()
	{
if (String.IsNullOrEmpty(Convert.ToString(domiciliocodice))) { return false; }
		
		return true;
	}

	
}
