/*
 * Holds the values of one SchedeGIDiabete record in private fields, each exposed through a virtual
 * get/set property with no checks, so a subclass can override any of them. The property names and
 * types match the columns that SchedeGIDiabeteBase reads and writes on dati_SchedeGIDiabete items:
 * int for codice, anno, revisione, pmax and pmin, DateTime for datacompilazione and the other
 * dates, double for peso, altezza, hb and ldl, and string for the rest. base_IsValid is the only
 * logic, checking that the identifying values are set.
 */
using System;

/// <summary>
/// The class is abstract, so instances exist only through a subclass; until set, fields keep their
/// defaults: 0 for int and double, DateTime.MinValue for dates and null for strings.
/// </summary>
public abstract class dati_SchedeGIDiabeteBase
{
    #region VARIABILI DI CLASSE
    //VARIABILI DI CLASSE
    private int _codice;
    /// <summary>
    /// A DateTime can never be null, so an unset date stays DateTime.MinValue instead of marking
    /// the value as absent.
    /// </summary>
    private System.DateTime _datacompilazione;
    private int _anno;
    private int _revisione;
    private System.DateTime _autocontrolloglicemico;
    private System.DateTime _ispezionepiede;
    private System.DateTime _alimentazione;
    private System.DateTime _attivitamotoria;
    private System.DateTime _autocontrollo;
    private System.DateTime _prevenzionepiede;
    private double _peso;
    private double _altezza;
    /// <summary>
    /// bmi, circadd, pressione and several lab values are strings, so they keep the text as
    /// entered, not a parsed number.
    /// </summary>
    private string _bmi;
    private string _circadd;
    private string _pressione;
    private double _hb;
    private string _albuminuria;
    private string _creatininemia;
    private string _uricemia;
    private double _ldl;
    private string _coltotale;
    private string _trigliceridi;
    private string _ast;
    private string _alt;
    private string _ggt;
    private System.DateTime _ecg;
    private System.DateTime _oculare;
    private System.DateTime _emocromo;
    private System.DateTime _diabete;
    private System.DateTime _cardiologica;
    private System.DateTime _oculistica;
    private System.DateTime _nefrologica;
    private System.DateTime _neurologica;
    /// <summary>
    /// cf is the only string among the values that base_IsValid checks.
    /// </summary>
    private string _cf;
    private int _pmax;
    private int _pmin;
    #endregion VARIABILI DI CLASSE

    #region PROPRIETA' PUBBLICHE
    /// <summary>
    /// The properties do no validation; any value, including 0 or a negative one, is stored as
    /// given.
    /// </summary>
    public virtual int codice
    {
        get { return _codice; }
        set { _codice = value; }
    }
    public virtual System.DateTime datacompilazione
    {
        get { return _datacompilazione; }
        set { _datacompilazione = value; }
    }
    public virtual int anno
    {
        get { return _anno; }
        set { _anno = value; }
    }
    public virtual int revisione
    {
        get { return _revisione; }
        set { _revisione = value; }
    }
    public virtual System.DateTime autocontrolloglicemico
    {
        get { return _autocontrolloglicemico; }
        set { _autocontrolloglicemico = value; }
    }
    public virtual System.DateTime ispezionepiede
    {
        get { return _ispezionepiede; }
        set { _ispezionepiede = value; }
    }
    public virtual System.DateTime alimentazione
    {
        get { return _alimentazione; }
        set { _alimentazione = value; }
    }
    public virtual System.DateTime attivitamotoria
    {
        get { return _attivitamotoria; }
        set { _attivitamotoria = value; }
    }
    public virtual System.DateTime autocontrollo
    {
        get { return _autocontrollo; }
        set { _autocontrollo = value; }
    }
    public virtual System.DateTime prevenzionepiede
    {
        get { return _prevenzionepiede; }
        set { _prevenzionepiede = value; }
    }
    public virtual double peso
    {
        get { return _peso; }
        set { _peso = value; }
    }
    public virtual double altezza
    {
        get { return _altezza; }
        set { _altezza = value; }
    }
    public virtual string bmi
    {
        get { return _bmi; }
        set { _bmi = value; }
    }
    public virtual string circadd
    {
        get { return _circadd; }
        set { _circadd = value; }
    }
    public virtual string pressione
    {
        get { return _pressione; }
        set { _pressione = value; }
    }
    public virtual double hb
    {
        get { return _hb; }
        set { _hb = value; }
    }
    public virtual string albuminuria
    {
        get { return _albuminuria; }
        set { _albuminuria = value; }
    }
    public virtual string creatininemia
    {
        get { return _creatininemia; }
        set { _creatininemia = value; }
    }
    public virtual string uricemia
    {
        get { return _uricemia; }
        set { _uricemia = value; }
    }
    public virtual double ldl
    {
        get { return _ldl; }
        set { _ldl = value; }
    }
    public virtual string coltotale
    {
        get { return _coltotale; }
        set { _coltotale = value; }
    }
    public virtual string trigliceridi
    {
        get { return _trigliceridi; }
        set { _trigliceridi = value; }
    }
    public virtual string ast
    {
        get { return _ast; }
        set { _ast = value; }
    }
    public virtual string alt
    {
        get { return _alt; }
        set { _alt = value; }
    }
    public virtual string ggt
    {
        get { return _ggt; }
        set { _ggt = value; }
    }
    public virtual System.DateTime ecg
    {
        get { return _ecg; }
        set { _ecg = value; }
    }
    public virtual System.DateTime oculare
    {
        get { return _oculare; }
        set { _oculare = value; }
    }
    public virtual System.DateTime emocromo
    {
        get { return _emocromo; }
        set { _emocromo = value; }
    }
    public virtual System.DateTime diabete
    {
        get { return _diabete; }
        set { _diabete = value; }
    }
    public virtual System.DateTime cardiologica
    {
        get { return _cardiologica; }
        set { _cardiologica = value; }
    }
    public virtual System.DateTime oculistica
    {
        get { return _oculistica; }
        set { _oculistica = value; }
    }
    public virtual System.DateTime nefrologica
    {
        get { return _nefrologica; }
        set { _nefrologica = value; }
    }
    public virtual System.DateTime neurologica
    {
        get { return _neurologica; }
        set { _neurologica = value; }
    }
    public virtual string cf
    {
        get { return _cf; }
        set { _cf = value; }
    }
    public virtual int pmax
    {
        get { return _pmax; }
        set { _pmax = value; }
    }
    public virtual int pmin
    {
        get { return _pmin; }
        set { _pmin = value; }
    }
    #endregion PROPRIETA' PUBBLICHE

    /// <summary>
    /// Returns false when codice, anno or revisione is 0 or cf is null or empty; only zero is
    /// rejected, so codice -5 with anno 1, revisione 1 and cf "X" passes, while the same values
    /// with revisione 0 fail.
    /// </summary>
    protected bool base_IsValid()
    {
        // Convert.ToString of a string returns it unchanged, null included, so IsNullOrEmpty tests
        // cf itself; a cf made only of spaces is accepted.
        if (codice == 0 || anno == 0 || revisione == 0 || string.IsNullOrEmpty(Convert.ToString(cf)))
            return false;
        else
            return true;
    }

}
