/*
 * Holds one record's values as virtual auto-properties that a derived class may override, plus a
 * single check, base_IsValid, on uid and codice. The line data sits in five numbered groups of
 * quantita, descrizione, prezzo and aliquotaiva properties with no collection behind them, so the
 * number of lines is fixed by the property set.
 */
using System;

/// <summary>
/// Abstract, so it is used through a derived class, which is also the only kind of caller that can
/// reach the protected base_IsValid.
/// </summary>
public abstract class dati_FattureBase
{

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
    public virtual System.DateTime data
    {
        get;
        set;
    }
    public virtual int progressivo
    {
        get;
        set;
    }
    public virtual int anno
    {
        get;
        set;
    }
    public virtual string ragionesociale
    {
        get;
        set;
    }
    public virtual string indirizzo
    {
        get;
        set;
    }
    public virtual string cap
    {
        get;
        set;
    }
    public virtual string citta
    {
        get;
        set;
    }
    public virtual string cf
    {
        get;
        set;
    }
    public virtual string piva
    {
        get;
        set;
    }
    /// <summary>
    /// quantitaN, descrizioneN, prezzoN and aliquotaivaN for N from 1 to 5 form one group; a group
    /// that is not used is simply left unset.
    /// </summary>
    public virtual int quantita1
    {
        get;
        set;
    }
    public virtual string descrizione1
    {
        get;
        set;
    }
    public virtual double prezzo1
    {
        get;
        set;
    }
    public virtual double aliquotaiva1
    {
        get;
        set;
    }
    public virtual int quantita2
    {
        get;
        set;
    }
    public virtual string descrizione2
    {
        get;
        set;
    }
    public virtual double prezzo2
    {
        get;
        set;
    }
    public virtual double aliquotaiva2
    {
        get;
        set;
    }
    public virtual int quantita3
    {
        get;
        set;
    }
    public virtual string descrizione3
    {
        get;
        set;
    }
    public virtual double prezzo3
    {
        get;
        set;
    }
    public virtual double aliquotaiva3
    {
        get;
        set;
    }
    public virtual int quantita4
    {
        get;
        set;
    }
    public virtual string descrizione4
    {
        get;
        set;
    }
    public virtual double prezzo4
    {
        get;
        set;
    }
    public virtual double aliquotaiva4
    {
        get;
        set;
    }
    public virtual int quantita5
    {
        get;
        set;
    }
    public virtual string descrizione5
    {
        get;
        set;
    }
    public virtual double prezzo5
    {
        get;
        set;
    }
    public virtual double aliquotaiva5
    {
        get;
        set;
    }
    /// <summary>
    /// The totals and percritacconto are plain stored values; nothing in this class derives them
    /// from the five groups, so any agreement between them is up to the code that sets them.
    /// </summary>
    public virtual double totaleimponibile
    {
        get;
        set;
    }
    public virtual double totaleiva
    {
        get;
        set;
    }
    public virtual double percritacconto
    {
        get;
        set;
    }
    public virtual double totaleritacconto
    {
        get;
        set;
    }
    public virtual double totalefattura
    {
        get;
        set;
    }
    public virtual string nominativomedico
    {
        get;
        set;
    }
    public virtual string indirizzofatturazione
    {
        get;
        set;
    }
    public virtual string capfatturazione
    {
        get;
        set;
    }
    public virtual string cittafatturazione
    {
        get;
        set;
    }
    public virtual string cffatturazione
    {
        get;
        set;
    }
    public virtual string pivafatturazione
    {
        get;
        set;
    }
    public virtual string tipooperazione
    {
        get;
        set;
    }
    public virtual string tipospesa
    {
        get;
        set;
    }
    public virtual string protocollosac
    {
        get;
        set;
    }
    /// <summary>
    /// As a non-nullable DateTime, dataaccoglienza has no null state; when it is never set it holds
    /// default(DateTime), and the same goes for data.
    /// </summary>
    public virtual System.DateTime dataaccoglienza
    {
        get;
        set;
    }
    public virtual string opzionale1
    {
        get;
        set;
    }
    public virtual string opzionale2
    {
        get;
        set;
    }
    public virtual string opzionale3
    {
        get;
        set;
    }
    public virtual bool bollo
    {
        get;
        set;
    }
    public virtual bool telematico
    {
        get;
        set;
    }

    
    /// <summary>
    /// Returns false when the string form of uid or of codice is null or empty. No other property
    /// is checked, so an item with no lines or with zero totals still passes.
    /// </summary>
    protected bool base_IsValid()
    {
        if (string.IsNullOrEmpty(Convert.ToString(this.uid)) || string.IsNullOrEmpty(Convert.ToString(this.codice)))
        {
            return false;
        }
        return true;
    }
}
