using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// A record is keyed by the patient code plus the year, and the list by the code only. Every
    /// method forwards to AttivitaStrBase.
    /// </summary>
    public class AttivitaStr : AttivitaStrBase
    {
        /// <summary>
        /// Cancella il dato dal datastore e restituisce true in caso di successo
        /// </summary>
        public bool elimina(string codice, int anno)
        {
            return base_elimina(codice, anno);
        }
        
        /// <summary>
        /// Crea e restituisce l'oggetto in base all'id passato
        /// </summary>
        public dati_AttivitaStr getItem(string codice, int anno)
        {
            return base_getItem(codice, anno);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_AttivitaStr> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_AttivitaStr item)
        {
            return base_Salva(item);
        }
    }

    public class dati_AttivitaStr : dati_AttivitaStrBase
    {
        /// <summary>
        /// This forwards to base_IsValid. The checks are defined in dati_AttivitaStrBase.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
