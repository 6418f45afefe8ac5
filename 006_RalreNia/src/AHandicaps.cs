using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// This is a pass-through to AHandicapsBase. One code identifies both a single item and the
    /// list.
    /// </summary>
    public class AHandicaps : AHandicapsBase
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
        public dati_AHandicaps getItem(string codice)
        {
            return base_getItem(codice);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_AHandicaps> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_AHandicaps item)
        {
            return base_Salva(item);
        }
    }

    public class dati_AHandicaps : dati_AHandicapsBase
    {
        /// <summary>
        /// Validation rules come from dati_AHandicapsBase and are only exposed here.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
