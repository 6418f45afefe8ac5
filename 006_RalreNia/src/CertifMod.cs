using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// A template is keyed by its name plus the doctor code. The list takes no filter, and every
    /// method forwards to CertifModBase.
    /// </summary>
    public class CertifMod : CertifModBase
    {
        /// <summary>
        /// Cancella il dato dal datastore e restituisce true in caso di successo
        /// </summary>
        public bool elimina(string nome, string codmed)
        {
            return base_elimina(nome, codmed);
        }
        
        /// <summary>
        /// Crea e restituisce l'oggetto in base all'id passato
        /// </summary>
        public dati_CertifMod getItem(string nome, string codmed)
        {
            return base_getItem(nome, codmed);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_CertifMod> getList()
        {
            return base_getList();
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_CertifMod item)
        {
            return base_Salva(item);
        }
    }

    public class dati_CertifMod : dati_CertifModBase
    {
        /// <summary>
        /// This forwards to base_IsValid. The rules live in dati_CertifModBase.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
