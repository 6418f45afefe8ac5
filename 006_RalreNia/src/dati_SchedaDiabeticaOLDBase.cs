/*
 * Carries the values of one SchedaDiabeticaOLD row as virtual auto-properties, which
 * SchedaDiabeticaOLDBase reads from and writes to the table, together with a check that the key
 * pair is present.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_SchedaDiabeticaOLDBase
{
    public virtual string revanno { get; set; }

    public virtual string codice { get; set; }

    /// <summary>
    /// Unset values stay false, 0 or DateTime.MinValue, which is also what a NULL column becomes
    /// when the row is read.
    /// </summary>
    public virtual bool fumo { get; set; }

    public virtual byte tipodiabete { get; set; }

    public virtual byte gestione { get; set; }

    public virtual byte terapia { get; set; }

    public virtual byte ipoglicemizzanti { get; set; }

    public virtual byte ipertensione { get; set; }

    public virtual byte dislipidemie { get; set; }

    public virtual byte cardiopatia { get; set; }

    public virtual byte vasculopatia { get; set; }

    public virtual byte arteriopatia { get; set; }

    public virtual byte retinopatia { get; set; }

    public virtual byte nefropatia { get; set; }

    public virtual byte neuropatia { get; set; }

    public virtual byte piedediabetico { get; set; }

    public virtual byte distrofie { get; set; }

    public virtual byte statine { get; set; }

    public virtual byte antipertensivi { get; set; }

    public virtual byte antiaggreganti { get; set; }

    public virtual string altro { get; set; }

    public virtual int dosaggiohb { get; set; }

    public virtual int bmi { get; set; }

    public virtual DateTime datapiano { get; set; }

    public virtual DateTime datarevisione { get; set; }

    public virtual DateTime datahb { get; set; }

    public virtual DateTime databmi { get; set; }

	/// <summary>
	/// Returns false when revanno or codice is null or empty. No other property is checked.
	/// </summary>
	protected bool base_IsValid()
	{
		if (string.IsNullOrEmpty(Convert.ToString(revanno)) || string.IsNullOrEmpty(Convert.ToString(codice)))
		{
			return false;
		}
		return true;
	}
}
