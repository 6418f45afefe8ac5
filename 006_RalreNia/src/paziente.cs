using System;
using System.Data.SqlClient;

// Paziente Estero
public struct dati_paziente_estero
{
    public string codice_istituzione_competente;
    public string stato_estero;
    public string numero_identificazione_personale;
    public string numero_identificazione_tessera;
    public string numero_tessera_sasn;
    public string societa_navigazione;
    public DateTime data_scadenza_tessera;
}

// Paziente: dati anagrafici paziente
public struct dati_paziente
{
    public string cf;                       // Codice Fiscale
    public string cognome;
    public string nome;
    public string sesso;
    public DateTime data_nascita;
    public string indirizzo;
    public string cap;
    public string citta;                    // Città di residenza del paziente, carica il codice istat per inviarlo
    public string citta_istat;              // Codice istat città di residenza
    public string citta_nascita;
    public string citta_nascita_istat;      // Codice istat città di nascita
    public string regione;
    public string tipo_assistito;
    public string asl;
    public string tel;
    public string tessera;
    /// <summary>
    /// Defaults to false, so data are not obscured unless set.
    /// </summary>
    public bool oscura_dati;                // True/False per oscuramento dati
    /// <summary>
    /// Embedded struct, never null: for a patient without foreign data its strings are null and
    /// data_scadenza_tessera is DateTime.MinValue unless set.
    /// </summary>
    public dati_paziente_estero dati_Paziente_Estero;
}
