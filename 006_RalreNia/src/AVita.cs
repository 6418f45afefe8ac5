using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// Each method forwards unchanged to AVitaBase. The patient code keys both a single item and
    /// the list.
    /// </summary>
    public class AVita : AVitaBase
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
        public dati_AVita getItem(string codice)
        {
            return base_getItem(codice);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_AVita> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_AVita item)
        {
            return base_Salva(item);
        }
    }

    public class dati_AVita : dati_AVitaBase
    {
        /// <summary>
        /// This only exposes the base validation. The rules are in dati_AVitaBase.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
