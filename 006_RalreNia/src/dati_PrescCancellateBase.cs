/// <summary>
/// Holds one PrescCancellate row in memory, with one virtual property for each column that
/// drToDataField reads, named in lower case. TIME_UPDATE, USER_UPDATE and TIME_SINC have no
/// property. base_IsValid is the shared required-field check: it gives false when pr is zero or
/// when codice or medpresc is null or empty.
/// </summary>
public abstract class dati_PrescCancellateBase
{
    public virtual int pr { get; set; }
    public virtual string codice { get; set; }
    public virtual System.DateTime data { get; set; }
    public virtual bool suggerita { get; set; }
    public virtual bool integrativa { get; set; }
    public virtual bool ricovero { get; set; }
    public virtual bool altre { get; set; }
    public virtual bool reddito { get; set; }
    public virtual string esenzione { get; set; }
    public virtual int quantità { get; set; }
    public virtual string tipopresc { get; set; }
    public virtual string codpresc { get; set; }
    public virtual string descrizione { get; set; }
    public virtual string diagnosi { get; set; }
    public virtual string dosaggio { get; set; }
    public virtual string classe { get; set; }
    public virtual bool flagstampa { get; set; }
    public virtual string esito { get; set; }
    public virtual int ricetta { get; set; }
    public virtual double prezzo { get; set; }
    public virtual string medpresc { get; set; }
    public virtual string urgenza { get; set; }
    public virtual string codbarreuno { get; set; }
    public virtual string codbarredue { get; set; }
    public virtual string protocollosac { get; set; }
    public virtual System.DateTime dataaccoglienza { get; set; }
    public virtual string codiceextra { get; set; }
    public virtual string notaaifa { get; set; }
    public virtual string motprescr { get; set; }
    public virtual System.Guid uid { get; set; }
    public virtual string tipoaccesso { get; set; }
    public virtual string codatc { get; set; }
    public virtual string codformato { get; set; }
    public virtual string codpatt { get; set; }
    public virtual string aggiuntivouno { get; set; }
    public virtual string aggiuntivodue { get; set; }
    public virtual string aggiuntivotre { get; set; }

    protected bool base_IsValid()
    {
        // Only zero fails for pr, so negative values pass. For example, pr -3, codice "A" and
        // medpresc "B" yield true. A pr left at the int default of 0 fails. A codice read from a
        // NULL column arrives as "" and fails too.
        if(
                this.pr  == 0 ||
                string.IsNullOrEmpty(System.Convert.ToString(this.codice)) ||
                string.IsNullOrEmpty(System.Convert.ToString(this.medpresc)) ||
                string.IsNullOrEmpty(System.Convert.ToString(this.uid)))
        {
                return false;
        }
        return true;
    }
}
