/*
 * Holds the column values of one PedVaccinazioni row as virtual auto-properties, with a
 * base_IsValid check that the two key parts, codice and pr, are set.
 */
using System;

public abstract class dati_PedVaccinazioniBase
{
	// Inizio proprieta
	public virtual string codice { get; set; }

	/// <summary>
	/// Together with codice this forms the row key used by PedVaccinazioniBase; base_IsValid treats
	/// 0 as unset, so 0 never counts as a valid key.
	/// </summary>
	public virtual int pr { get; set; }

	public virtual string vaccinazione { get; set; }

	public virtual DateTime datavacc { get; set; }

	public virtual string nomecomm { get; set; }

	public virtual string problema { get; set; }

	public virtual int tipo { get; set; }

	public virtual int dove { get; set; }

	public virtual int motivo { get; set; }

	public virtual DateTime preparazione { get; set; }

	public virtual string lotto { get; set; }

	public virtual DateTime scadenza { get; set; }

	public virtual int somministrazione { get; set; }

	public virtual int categreazione { get; set; }

	public virtual int reazione { get; set; }

	public virtual string note { get; set; }


	// Il metodo del modello dati
	protected bool base_IsValid()
	{
		// Fails when codice is null or empty or pr is 0. For example, codice "B7" with pr 0 fails
		// while "B7" with pr 1 passes; no other field is checked.
		if (string.IsNullOrEmpty(Convert.ToString(this.codice)) || this.pr == 0)
		{
		    return false;
		}

		return true;
	}
}
