/*
 * Carries one Friedwald record as virtual auto-properties, with every value except uid kept as a
 * string, plus a protected base_IsValid check for derived classes.
 */
using System;

public abstract class dati_FriedwaldBase
{
    #region "Dati"
    public virtual System.Guid uid
    {
        get;
        set;

    }
    public virtual string codice
    {
        get;
        set;

    }
    public virtual string valore
    {
        get;
        set;

    }
    public virtual string datacoltotale
    {
        get;
        set;

    }
    public virtual string datacolhdl
    {
        get;
        set;

    }
    public virtual string datatrigliceridi
    {
        get;
        set;

    }
    public virtual string coltotale
    {
        get;
        set;

    }
    public virtual string colhdl
    {
        get;
        set;

    }
    public virtual string trigliceridi
    {
        get;
        set;

    }
    #endregion
    #region "Protected Methods"
    /// <summary>
    /// Passes only when the string forms of uid and codice are both non-empty; the value and date
    /// strings may be empty or null.
    /// </summary>
    protected bool base_IsValid()
    {
        if (string.IsNullOrEmpty(Convert.ToString(this.uid)) || string.IsNullOrEmpty(Convert.ToString(this.codice)))
        {
            return false;
        }
        return true;
    }
    #endregion
}
