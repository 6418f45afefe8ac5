using System;
using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// A single certificate is addressed by Guid, while the list is selected by the patient code.
    /// Every method forwards to CertifNuoviBase.
    /// </summary>
    public class CertifNuovi : CertifNuoviBase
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
        public dati_CertifNuovi getItem(Guid uid)
        {
            return base_getItem(uid);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_CertifNuovi> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_CertifNuovi item)
        {
            return base_Salva(item);
        }
    }

    public class dati_CertifNuovi : dati_CertifNuoviBase
    {
        /// <summary>
        /// This only exposes base_IsValid. The validation rules belong to the base.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
