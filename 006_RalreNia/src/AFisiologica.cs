using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// Each method forwards unchanged to its base_ counterpart, so the behaviour and the SQL live
    /// in AFisiologicaBase. The record is keyed by the patient code alone.
    /// </summary>
    public class AFisiologica : AFisiologicaBase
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
        public dati_AFisiologica getItem(string codice)
        {
            return base_getItem(codice);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_AFisiologica> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_AFisiologica item)
        {
            return base_Salva(item);
        }
    }

    public class dati_AFisiologica : dati_AFisiologicaBase
    {
        /// <summary>
        /// Validation rules are the base's. This only exposes them publicly.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
