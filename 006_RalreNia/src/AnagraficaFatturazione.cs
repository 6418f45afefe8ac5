using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// Each member forwards to AnagraficaFatturazioneBase. The same code string keys item lookup,
    /// deletion and the list.
    /// </summary>
    public class AnagraficaFatturazione : AnagraficaFatturazioneBase
    {
        /// <summary>
        /// Cancella il dato dal datastore e restituisce true in caso di successo
        /// </summary>
        public bool elimina(string codice)
        {
            return base_elimina(codice);
        }
        
        /// <summary>
        /// Crea e restituisce l'oggetto in base all'id passato
        /// </summary>
        public dati_AnagraficaFatturazione getItem(string codice)
        {
            return base_getItem(codice);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_AnagraficaFatturazione> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_AnagraficaFatturazione item)
        {
            return base_Salva(item);
        }
    }

    public class dati_AnagraficaFatturazione : dati_AnagraficaFatturazioneBase
    {
        /// <summary>
        /// Validation is delegated entirely to dati_AnagraficaFatturazioneBase through
        /// base_IsValid.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
