/*
 * Holds one virtual property for each data column that PedSchedaNeonatologicaBase reads and
 * writes, plus base_IsValid, which checks a minimum set of those values.
 */
using System;

public abstract class dati_PedSchedaNeonatologicaBase
{
	/// <summary>
	/// Value-type properties start at Guid.Empty, 0 or DateTime.MinValue, and drToDataField leaves
	/// them there for NULL columns, so a default here can mean either NULL or a stored value equal
	/// to it.
	/// </summary>
	public virtual System.Guid uid { get; set; }
	public virtual string codice { get; set; }
	public virtual string registro { get; set; }
	public virtual string cartella { get; set; }
	public virtual string oranascita { get; set; }
	public virtual string etagestaz { get; set; }
	public virtual string pesonasc { get; set; }
	public virtual string lunghezza { get; set; }
	public virtual string circcranica { get; set; }
	public virtual string apgar1 { get; set; }
	public virtual string apgar5 { get; set; }
	public virtual System.DateTime datadim { get; set; }
	public virtual string pesodim { get; set; }
	public virtual int problemigrav { get; set; }
	public virtual string problemigravnote { get; set; }
	public virtual int tipoparto { get; set; }
	public virtual int patologia { get; set; }
	public virtual int grupposan { get; set; }
	public virtual int rh { get; set; }
	public virtual int coombs { get; set; }
	public virtual int ortolani { get; set; }
	public virtual string malformazioni { get; set; }
	public virtual int problemiril { get; set; }
	public virtual string problemirilnote { get; set; }
	public virtual string indaginilab { get; set; }
	public virtual string profiloculare { get; set; }
	public virtual string vitaminak { get; set; }
	public virtual int osim { get; set; }
	public virtual System.DateTime datavaccb { get; set; }
	public virtual string oravaccb { get; set; }
	public virtual string lottovaccb { get; set; }
	public virtual System.DateTime datalottovaccb { get; set; }
	public virtual System.DateTime dataimmub { get; set; }
	public virtual string oraimmub { get; set; }
	public virtual string lottoimmub { get; set; }
	public virtual System.DateTime datalottoimmub { get; set; }
	public virtual int pku { get; set; }
	public virtual int numbambino { get; set; }
	public virtual int senoore { get; set; }
	public virtual string nosenomotivo { get; set; }
	public virtual int formula { get; set; }
	public virtual string formulanota { get; set; }
	public virtual int alimentazione { get; set; }
	public virtual string curamoncone { get; set; }
	public virtual int otoe { get; set; }
	public virtual int risotoe { get; set; }

	/// <summary>
	/// Returns false when uid is Guid.Empty, codice is null or empty, or any of seven int fields is
	/// 0; for example, problemigrav = 0 fails even if every other field is set.
	/// </summary>
	protected bool base_IsValid()
	{
	    // Convert.ToString hands a string back unchanged, so a null codice and an empty one both
	    // fail. Int fields outside this list, such as tipoparto or rh, may stay 0.
	    if (uid == Guid.Empty ||
            string.IsNullOrEmpty(Convert.ToString(codice)) ||
            problemigrav == 0 ||
            patologia == 0 ||
            ortolani == 0 ||
            problemiril == 0 ||
            pku == 0 ||
            formula == 0 ||
            otoe == 0)
        {
            return false;
        }
        return true;
	}
}
