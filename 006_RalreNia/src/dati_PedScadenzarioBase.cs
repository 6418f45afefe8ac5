/*
 * Holds one PedScadenzario row as settable virtual properties, one per column that
 * PedScadenzarioBase maps. It adds a minimal validity check.
 */
using System;

public abstract class dati_PedScadenzarioBase {
	public virtual Guid uid { get; set; }
	public virtual DateTime dataapertura { get; set; }
	public virtual DateTime datachiusura { get; set; }
	public virtual int sezione { get; set; }
	public virtual string descrizione { get; set; }
	public virtual string coddescrizione { get; set; }
	public virtual string note { get; set; }
	public virtual int inizioyyyy { get; set; }
	public virtual int iniziomm { get; set; }
	public virtual int iniziodd { get; set; }
	public virtual int fineyyyy { get; set; }
	public virtual int finemm { get; set; }
	public virtual int finedd { get; set; }
	public virtual int sesso { get; set; }
	public virtual int frequenza { get; set; }
	public virtual int tipoperiodo { get; set; }
	public virtual int numeroperiodo { get; set; }
	public virtual bool attiva { get; set; }

	/// <summary>
	/// Only uid is checked. A new instance has Guid.Empty and fails until it is given a uid, which
	/// blocks base_Salva.
	/// </summary>
	protected bool base_IsValid() {
		if(uid == Guid.Empty) {
			return false;
		}
							
		return true;
	}
}
