using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// A certificate is keyed by the progressive number plus the prescribing doctor, while the list
    /// uses the patient code. Every method forwards to CertINAILBase.
    /// </summary>
    public class CertINAIL : CertINAILBase
    {
        /// <summary>
        /// Cancella il dato dal datastore e restituisce true in caso di successo
        /// </summary>
        public bool elimina(int progr, string medpresc)
        {
            return base_elimina(progr, medpresc);
        }
        
        /// <summary>
        /// Crea e restituisce l'oggetto in base all'id passato
        /// </summary>
        public dati_CertINAIL getItem(int progr, string medpresc)
        {
            return base_getItem(progr, medpresc);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_CertINAIL> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_CertINAIL item)
        {
            return base_Salva(item);
        }
    }

    public class dati_CertINAIL : dati_CertINAILBase
    {
        /// <summary>
        /// Validation is the base's, exposed here unchanged.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
