using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// A record is identified by the patient code plus the drug code, while the list is filtered by
    /// the patient code only.
    /// </summary>
    public class AllergieFarm : AllergieFarmBase
    {
        /// <summary>
        /// Cancella il dato dal datastore e restituisce true in caso di successo
        /// </summary>
        public bool elimina(string codice, string codicefarmaco)
        {
            return base_elimina(codice, codicefarmaco);
        }
        
        /// <summary>
        /// Crea e restituisce l'oggetto in base all'id passato
        /// </summary>
        public dati_AllergieFarm getItem(string codice, string codicefarmaco)
        {
            return base_getItem(codice, codicefarmaco);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_AllergieFarm> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_AllergieFarm item)
        {
            return base_Salva(item);
        }
    }

    public class dati_AllergieFarm : dati_AllergieFarmBase
    {
        /// <summary>
        /// This only forwards to base_IsValid, whose rules are defined in dati_AllergieFarmBase.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
