using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// A single record is addressed by an integer id, while the list is selected by the patient
    /// code. Every method forwards to AsmaBase.
    /// </summary>
    public class Asma : AsmaBase
    {
        /// <summary>
        /// Cancella il dato dal datastore e restituisce true in caso di successo
        /// </summary>
        public bool elimina(int id)
        {
            return base_elimina(id);
        }
        
        /// <summary>
        /// Crea e restituisce l'oggetto in base all'id passato
        /// </summary>
        public dati_Asma getItem(int id)
        {
            return base_getItem(id);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_Asma> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_Asma item)
        {
            return base_Salva(item);
        }
    }

    public class dati_Asma : dati_AsmaBase
    {
        /// <summary>
        /// This only exposes base_IsValid, whose rules live in the base.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
