using System;
using System.Data.SqlClient;

// Certificato: dati del certificato medico
public struct dati_certificato
{
    public string cf;                       // Codice Fiscale del paziente
    public int progressivo;                 // Progressivo dei certificati dello stesso paziente
    /// <summary>
    /// As this is a struct, an unset UID is Guid.Empty and unset dates are DateTime.MinValue, never
    /// null.
    /// </summary>
    public System.Guid UID;                 // ID univoco
    public DateTime data_prognosi;          // Data scadenza certificato
    public DateTime data_inizio;            // Data inizio prognosi
    public DateTime data_rilascio;          // Data rilascio certificato
    public string codice_nosologico;        // Codice nosologico
    // Diagnosi
    public bool turno;                      // Visita di turno
    public bool inizio;                     // Prima visita di diagnosi
    public bool continuazione;              // Continuazione / conferma
    public bool ricaduta;                   // Ricaduta
    public string diagnosi;                 // Descrizione della malattia, visita
    public string diagnosi_icd9dm;          // Codice ICD-9-DM malattia
    // Accettazione
    public string protocollo_SAC;           // Protocollo SAC
    public DateTime data_accoglienza;       // Data di accoglienza in triage
    /// <summary>
    /// Defaults to false, like every bool flag in this struct.
    /// </summary>
    public bool telematico;
    public string tipo_visita;              // Tipo di visita 
    public string medico_prescrittore;
    /// <summary>
    /// The default 0 matches none of the listed roles.
    /// </summary>
    public int ruolo_medico; // 1=PLS/MMG, 2=Ospedale/Dipartimento Emergenza, 3=Guardia medica/Elisoccorso
    public int giornata_lavorata;           // Giornata di lavoro perduta
    public int trauma;                      // Stato di trauma
    public int agevolazione;                // Agevolazione
    // Parametri per l'invio
    public string documentURI;
    /// <summary>
    /// documentURI and regionalNode stay null until set.
    /// </summary>
    public string regionalNode;
}
