/*
 * Holds the values of one SchedeReportisticaDiabetologica row as overridable properties, plus a
 * check that the identifying fields are filled.
 */
using System;

public abstract class dati_SchedeReportisticaDiabetologicaBase
{
    public virtual int codice { get; set; }
    /// <summary>
    /// The date properties are non-nullable DateTime values, so an unset date holds
    /// DateTime.MinValue rather than null.
    /// </summary>
    public virtual DateTime datacompilazione { get; set; }
    public virtual int anno { get; set; }
    public virtual int revisione { get; set; }
    public virtual int gestione { get; set; }
    public virtual int terapiauno { get; set; }
    public virtual int terapiadue { get; set; }
    public virtual string terapiaaltro { get; set; }
    public virtual string icd9cm { get; set; }
    public virtual bool fumo { get; set; }
    public virtual bool f0 { get; set; }
    public virtual bool f1 { get; set; }
    public virtual bool f2 { get; set; }
    public virtual bool f3 { get; set; }
    public virtual bool a0 { get; set; }
    public virtual bool a1 { get; set; }
    public virtual bool a2 { get; set; }
    public virtual bool a3 { get; set; }
    public virtual bool a4 { get; set; }
    public virtual bool a5 { get; set; }
    public virtual bool a6 { get; set; }
    public virtual bool a7 { get; set; }
    public virtual bool a8 { get; set; }
    public virtual bool a9 { get; set; }
    public virtual string hb { get; set; }
    public virtual string ldl { get; set; }
    public virtual string circadd { get; set; }
    public virtual DateTime datapt { get; set; }
    public virtual DateTime datarpt { get; set; }
    public virtual DateTime datahb { get; set; }
    public virtual DateTime dataldl { get; set; }
    public virtual DateTime datacircadd { get; set; }
    public virtual string cf { get; set; }


    /// <summary>
    /// Returns false when codice, anno or revisione is 0, or when cf is null or empty. For example,
    /// codice 7, anno 1, revisione 0 gives false. Any non-zero numbers together with a non-empty cf
    /// pass.
    /// </summary>
    protected bool base_IsValid()
    {
        if (codice == 0 || anno == 0 || revisione == 0 || string.IsNullOrEmpty(Convert.ToString(cf)))
            return false;

        return true;
    }
}
