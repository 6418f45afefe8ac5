using System;
using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// A single record is addressed by Guid, while the list is selected by the patient code. Each
    /// method forwards to CertINPSModCBase unchanged.
    /// </summary>
    public class CertINPSModC : CertINPSModCBase
    {
        /// <summary>
        /// Cancella il dato dal datastore e restituisce true in caso di successo
        /// </summary>
        public bool elimina(Guid uid)
        {
            return base_elimina(uid);
        }
        
        /// <summary>
        /// Crea e restituisce l'oggetto in base all'id passato
        /// </summary>
        public dati_CertINPSModC getItem(Guid uid)
        {
            return base_getItem(uid);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_CertINPSModC> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_CertINPSModC item)
        {
            return base_Salva(item);
        }
    }

    public class dati_CertINPSModC : dati_CertINPSModCBase
    {
        /// <summary>
        /// This forwards to base_IsValid. The checks are defined in dati_CertINPSModCBase.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
