/*
 * Holds the fields of one CertINPSModC record as virtual properties, together with a basic
 * validity check. base_IsValid accepts an object only when uid is not Guid.Empty and codice is
 * neither null nor empty; nothing else is checked, so a default data or empty text fields still
 * pass.
 */
using System;
using System.Data.SqlClient;
using KBCore.Interface;
using System.ComponentModel.DataAnnotations;

public abstract class dati_CertINPSModCBase
{
	public virtual Guid uid { get; set; }
	public virtual string codice { get; set; }
	public virtual DateTime data { get; set; }
	public virtual string numero { get; set; }
	public virtual string anamnesi { get; set; }
	public virtual string obiettivita { get; set; }
	public virtual string diagnosi { get; set; }
	public virtual string icd9cm0 { get; set; }
	public virtual string descrizione0 { get; set; }
	public virtual string icd9cm1 { get; set; }
	public virtual string descrizione1 { get; set; }
	public virtual string icd9cm2 { get; set; }
	public virtual string descrizione2 { get; set; }
	public virtual string icd9cm3 { get; set; }
	public virtual string descrizione3 { get; set; }
	public virtual string icd9cm4 { get; set; }
	public virtual string descrizione4 { get; set; }
	public virtual string terapia { get; set; }
	public virtual bool deambulare { get; set; }
	public virtual bool neoplastica { get; set; }
	public virtual bool patologia { get; set; }
	public virtual int domanda { get; set; }
	public virtual bool assistenza { get; set; }
	public virtual bool controindicazioni { get; set; }
	public virtual bool invalidita { get; set; }
	public virtual bool cecita { get; set; }
	public virtual bool sordita { get; set; }
	public virtual bool handicap { get; set; }
	public virtual bool disabilita { get; set; }

	/// <summary>
	/// Convert.ToString returns null for a null string, so IsNullOrEmpty catches both null and "",
	/// while a codice of " " passes.
	/// </summary>
	protected bool base_IsValid()
	{
		if (uid == Guid.Empty || string.IsNullOrEmpty(Convert.ToString(codice))) return false;
		return true;
	}
}
