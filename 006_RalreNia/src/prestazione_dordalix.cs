using System.Data.SqlClient;

// Prestazione: dati della prestazione   
public struct prestazione_dordalix
{
    public string codice;               // Codice prestazione
    public string descrizione;          // Descrizione prestazione
    public string codiceOld;            // Codice altro sistema (SSN o Aggiuntive)   
    /// <summary>
    /// Only SSN, AGG and AMB are described; the string itself is not restricted.
    /// </summary>
    public string tipo;                 // Tipo codice: SSN = Servizio Sanitario Nazionale, AGG = Aggiuntiva, AMB = Ambulatoriale
}
