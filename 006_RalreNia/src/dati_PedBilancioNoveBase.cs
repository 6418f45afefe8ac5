/*
 * Holds the fields of one PedBilancioNove row as virtual properties, one per data column read and
 * written by PedBilancioNoveBase, and provides the check that decides whether an item may be
 * saved. Unset int fields stay at 0, which base_IsValid treats as missing.
 */
using System;

/// <summary>
/// Properties are virtual, so a derived class can override any of them; drToDataField and both
/// write methods go through these properties.
/// </summary>
public abstract class dati_PedBilancioNoveBase
{
    /// <summary>
    /// uid is the row key; a new item not assigned one keeps Guid.Empty.
    /// </summary>
    public virtual System.Guid uid { get; set; }
    public virtual string codice { get; set; }
    /// <summary>
    /// datacomp keeps DateTime.MinValue when not set, and modifica writes that value to the
    /// database as NULL.
    /// </summary>
    public virtual System.DateTime datacomp { get; set; }
    public virtual string peso { get; set; }
    public virtual string percpeso { get; set; }
    public virtual string lunghezza { get; set; }
    public virtual string perclunghezza { get; set; }
    public virtual string bmi { get; set; }
    public virtual string percbmi { get; set; }
    public virtual string pressione { get; set; }
    /// <summary>
    /// Int fields keep their default of 0 unless set, and base_IsValid rejects an item while any of
    /// the ones it checks is still 0.
    /// </summary>
    public virtual int esamob { get; set; }
    public virtual string elemril { get; set; }
    public virtual int carie { get; set; }
    public virtual int dent { get; set; }
    public virtual int nott { get; set; }
    public virtual int podoscopia { get; set; }
    public virtual int podoscopiaeseguita { get; set; }
    public virtual string podoscopianota { get; set; }
    public virtual int scoliometria { get; set; }
    public virtual int scoliometriaeseguita { get; set; }
    public virtual string scoliometrianota { get; set; }
    public virtual int svilpsicmot { get; set; }
    public virtual string svilpsicmotnota { get; set; }
    public virtual int diffscol { get; set; }
    public virtual string diffscolnota { get; set; }
    public virtual int consspec { get; set; }
    public virtual string consspecnota { get; set; }
    public virtual int sostegno { get; set; }
    public virtual int attfisica { get; set; }
    public virtual int autotrasp { get; set; }
    public virtual int ustioni { get; set; }
    public virtual int casco { get; set; }
    public virtual int promalimsana { get; set; }
    public virtual int tv { get; set; }
    public virtual int tempitvpc { get; set; }
    public virtual int conclusione { get; set; }
    public virtual string problemiattuali { get; set; }
    public virtual string problemiultimo { get; set; }
    public virtual string problemicronici { get; set; }
    public virtual int soccorso { get; set; }
    public virtual string soccorsonota { get; set; }
    public virtual int ricoveri { get; set; }
    public virtual string ricoverinota { get; set; }

    /// <summary>
    /// Returns false when codice is null or empty or any of the listed int fields is 0, and true
    /// otherwise; the string fields other than codice and datacomp are not checked. For example, an
    /// item with codice "A1" and every listed int set to 1 passes, but the same item with casco
    /// left at 0 fails.
    /// </summary>
    protected bool base_IsValid()
    {
        // Controllo campi chiave
        if (String.IsNullOrEmpty(System.Convert.ToString(this.uid)) ||
            String.IsNullOrEmpty(System.Convert.ToString(this.codice)) ||
            this.esamob == 0 ||
            this.carie == 0 ||
            this.dent == 0 ||
            this.nott == 0 ||
            this.podoscopia == 0 ||
            this.podoscopiaeseguita == 0 ||
            this.scoliometria == 0 ||
            this.scoliometriaeseguita == 0 ||
            this.svilpsicmot == 0 ||
            this.diffscol == 0 ||
            this.consspec == 0 ||
            this.sostegno == 0 ||
            this.attfisica == 0 ||
            this.autotrasp == 0 ||
            this.ustioni == 0 ||
            this.casco == 0 ||
            this.promalimsana == 0 ||
            this.tv == 0 ||
            this.tempitvpc == 0 ||
            this.conclusione == 0 ||
            this.soccorso == 0 ||
            this.ricoveri == 0
            )
        { return false; }
        // Reached only when no checked field is null, empty or zero.
        return true;
    }
}
