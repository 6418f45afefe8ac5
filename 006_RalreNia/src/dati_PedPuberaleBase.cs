/*
 * Holds one PedPuberale row as overridable properties: a uid, a codice, seventeen int fields and a
 * note.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_PedPuberaleBase
{
	public virtual Guid uid { get; set; }
	public virtual string codice { get; set; }
	public virtual int gma1 { get; set; }
	public virtual int gma2 { get; set; }
	public virtual int gma3 { get; set; }
	public virtual int gma4 { get; set; }
	public virtual int gmm1 { get; set; }
	public virtual int gmm2 { get; set; }
	public virtual int gmm3 { get; set; }
	public virtual int gmm4 { get; set; }
	public virtual int pba1 { get; set; }
	public virtual int pba2 { get; set; }
	public virtual int pba3 { get; set; }
	public virtual int pba4 { get; set; }
	public virtual int pbm1 { get; set; }
	public virtual int pbm2 { get; set; }
	public virtual int pbm3 { get; set; }
	public virtual int pbm4 { get; set; }
	public virtual int menarca { get; set; }
	public virtual string note { get; set; }
    /// <summary>
    /// Returns false when uid is still Guid.Empty, as it is on a newly created object, or when
    /// codice is null or empty. The int fields and note are not checked, so an item with all of
    /// them at 0 or null still passes.
    /// </summary>
    protected bool base_IsValid()
	{
		if (uid == Guid.Empty || string.IsNullOrEmpty(Convert.ToString(codice)))
		{
			return false;
		}
		return true;
	}
}
