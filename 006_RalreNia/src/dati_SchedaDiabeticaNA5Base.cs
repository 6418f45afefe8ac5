/*
 * Carries the values of one SchedaDiabeticaNA5 record as virtual auto-properties that derived
 * classes may override, together with a key check. base_IsValid looks only at revanno and codice,
 * so every other value, including zeros and unset dates, passes as it is.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_SchedaDiabeticaNA5Base
{
    /// <summary>
    /// revanno and codice are the two values base_IsValid requires. Neither has an initializer, so
    /// both start as null.
    /// </summary>
    public virtual string revanno { get; set; }

    public virtual string codice { get; set; }

    public virtual string problema { get; set; }

    /// <summary>
    /// No property has an initializer, so unset numeric values such as eta, peso or bmi stay 0, and
    /// unset dates such as databmi stay DateTime.MinValue.
    /// </summary>
    public virtual int eta { get; set; }

    public virtual double peso { get; set; }

    public virtual double altezza { get; set; }

    public virtual double bmi { get; set; }

    public virtual DateTime databmi { get; set; }

    public virtual byte mmg { get; set; }

    public virtual string distretto { get; set; }

    public virtual string altrocentro { get; set; }

    public virtual int pressionemin { get; set; }

    public virtual int pressionemax { get; set; }

    public virtual DateTime datapressione { get; set; }

    public virtual double glicemia { get; set; }

    public virtual DateTime dataglicemia { get; set; }

    public virtual double dosaggiohb { get; set; }

    public virtual DateTime datahb { get; set; }

    public virtual byte terapia { get; set; }

    public virtual string note { get; set; }

    public virtual byte terapiaanamnestica { get; set; }

    public virtual byte domicilioglicemia { get; set; }

    public virtual string reflettometro { get; set; }

    public virtual string pungidito { get; set; }

    public virtual DateTime pt { get; set; }

    public virtual int numsiringheinsulina { get; set; }

    public virtual int ccsiringheinsulina { get; set; }

    public virtual int agosiringheinsulina { get; set; }

    public virtual int numlancpungidito { get; set; }

    public virtual string tipolancpungidito { get; set; }

    public virtual int numstrisceglicemia { get; set; }

    public virtual string tipostrisceglicemia { get; set; }

    public virtual int numstrisceglicosuria { get; set; }

    public virtual string tipostrisceglicosuria { get; set; }

    public virtual int numstriscechetonuria { get; set; }

    public virtual string tipostriscechetonuria { get; set; }

    public virtual int numstrisceglicochetonuria { get; set; }

    public virtual string tipostrisceglicochetonuria { get; set; }

    public virtual int numaghipenna { get; set; }

    public virtual int mmaghipenna { get; set; }

    public virtual int gaghipenna { get; set; }

    public virtual int numapppungidito { get; set; }

    public virtual byte attribuzioneanamnestica { get; set; }

    public virtual DateTime datacompilazione { get; set; }

	/// <summary>
	/// Returns false when revanno or codice is null or empty, and true otherwise. Convert.ToString
	/// hands a string back unchanged, so null stays null and counts as missing. For example,
	/// revanno "A1" with codice "" gives false.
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
