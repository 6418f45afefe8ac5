/*
 * Carries one Gerontologica record as virtual auto-properties, with the flags as bool, peso,
 * statura, cammina and anno as int, and datacompilazione as DateTime, none of them nullable.
 * Because these types have no null state, GerontologicaBase handles DBNull columns by leaving the
 * matching properties unset, and it stores them back as whatever value they hold.
 */
using System;

public abstract class dati_GerontologicaBase
{

    public virtual string codice
    {
        get;
        set;

    }
    public virtual string problemi
    {
        get;
        set;

    }
    public virtual string terapie
    {
        get;
        set;

    }
    public virtual bool rischioip
    {
        get;
        set;

    }
    public virtual int peso
    {
        get;
        set;

    }
    public virtual int statura
    {
        get;
        set;

    }
    public virtual string dentatura
    {
        get;
        set;

    }
    public virtual string cavoor
    {
        get;
        set;

    }
    public virtual bool vista
    {
        get;
        set;

    }
    public virtual bool udito
    {
        get;
        set;

    }
    public virtual bool mobilita
    {
        get;
        set;

    }
    public virtual int cammina
    {
        get;
        set;

    }
    public virtual string camminaaltro
    {
        get;
        set;

    }
    public virtual bool poltrona
    {
        get;
        set;

    }
    public virtual bool letto
    {
        get;
        set;

    }
    public virtual bool ulcera
    {
        get;
        set;

    }
    public virtual string sede
    {
        get;
        set;

    }
    public virtual bool incontinenza
    {
        get;
        set;

    }
    public virtual bool urinaria
    {
        get;
        set;

    }
    public virtual bool fecale
    {
        get;
        set;

    }
    public virtual bool statomen
    {
        get;
        set;

    }
    public virtual bool vacc1
    {
        get;
        set;

    }
    public virtual bool vacc2
    {
        get;
        set;

    }
    public virtual bool vacc3
    {
        get;
        set;

    }
    public virtual string pdcnome
    {
        get;
        set;

    }
    public virtual string pdcind
    {
        get;
        set;

    }
    public virtual string pdctel
    {
        get;
        set;

    }
    public virtual System.DateTime datacompilazione
    {
        get;
        set;

    }
    /// <summary>
    /// anno is the second half of the key, next to codice, that GerontologicaBase uses to find,
    /// update and delete a row.
    /// </summary>
    public virtual int anno
    {
        get;
        set;

    }
    #region "Protected Methods"
    /// <summary>
    /// Checks codice only: a null or empty codice fails, and every other property, anno included,
    /// is ignored.
    /// </summary>
    protected bool base_IsValid()
    {
        if (string.IsNullOrEmpty(Convert.ToString(this.codice)))
        {
            return false;
        }
        return true;
    }
    #endregion
}
