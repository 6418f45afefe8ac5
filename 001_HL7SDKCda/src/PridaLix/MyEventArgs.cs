using System;

namespace PridaLix
{
    /// <summary>
    /// Arguments of the LogEvent/ShowAnagrafica events: the text (or the doctor's CF), the
    /// doctor's connection code and the database path.
    /// </summary>
    public class MyEventArgs : EventArgs
    {
        public string codice_fiscale;
        public string codice_medico_connessione;
        public string percorso_database;

        public MyEventArgs(string codice_fiscale, string codice_medico_connessione, string percorso_database)
        {
            this.codice_fiscale = codice_fiscale;
            this.codice_medico_connessione = codice_medico_connessione;
            this.percorso_database = percorso_database;
        }
    }

    /// <summary>
    /// Arguments of ShowEsenzioni: as MyEventArgs plus the patient's CF.
    /// </summary>
    public class MyEventArgsConPaziente : MyEventArgs
    {
        public string cf_paziente;

        public MyEventArgsConPaziente(string codice_fiscale, string codice_medico_connessione, string percorso_database, string cf_paziente)
            : base(codice_fiscale, codice_medico_connessione, percorso_database)
        {
            this.cf_paziente = cf_paziente;
        }
    }

    /// <summary>
    /// Arguments of ShowFSE: patient and doctor data for the FSE window.
    /// </summary>
    public class MyEventArgsFull : EventArgs
    {
        public string cf;
        public string cf_medico;
        public string codice_medico;
        public string cognome_medico;
        public string nome_medico;
        public string asl_medico;
        public string codice_medico_connessione;
        public string percorso_database;

        public MyEventArgsFull(string cf, string cf_medico, string codice_medico, string cognome_medico, string nome_medico, string asl_medico, string codice_medico_connessione, string percorso_database)
        {
            this.cf = cf;
            this.cf_medico = cf_medico;
            this.codice_medico = codice_medico;
            this.cognome_medico = cognome_medico;
            this.nome_medico = nome_medico;
            this.asl_medico = asl_medico;
            this.codice_medico_connessione = codice_medico_connessione;
            this.percorso_database = percorso_database;
        }
    }
}
