/*
 * Holds the values of one PedVisite row as virtual auto-properties, identified by uid, with a
 * base_IsValid check that uid and codice are set.
 */
using System;

public abstract class dati_PedVisiteBase
{
	// Inizio proprieta
	public virtual Guid uid { get; set; }

	/// <summary>
	/// codice is not part of the key: PedVisiteBase finds, updates and deletes rows by uid and uses
	/// codice only to filter lists.
	/// </summary>
	public virtual string codice { get; set; }

	public virtual DateTime data { get; set; }

	public virtual string eta { get; set; }

	public virtual string sintomi { get; set; }

	public virtual string diagnosi { get; set; }

	public virtual string terapia { get; set; }

	public virtual double peso { get; set; }

	public virtual double altezza { get; set; }

	public virtual double circcranica { get; set; }

	public virtual double bmi { get; set; }

	public virtual string anamnesi { get; set; }

	public virtual string obiettivo { get; set; }

	public virtual string conclusioni { get; set; }

	public virtual string tipovisita { get; set; }

	public virtual string diagnosidue { get; set; }

	public virtual string diagnositre { get; set; }

	public virtual string ora { get; set; }


	// Il metodo del modello dati
	protected bool base_IsValid()
	{
		// Convert.ToString of a Guid always yields a non-empty string, so in practice only a null
		// or empty codice makes this return false.
		if (string.IsNullOrEmpty(Convert.ToString(this.uid)) || string.IsNullOrEmpty(Convert.ToString(this.codice)))
		{
		    return false;
		}

		return true;
	}
}
