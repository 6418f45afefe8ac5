using System;
using System.Collections.Generic;
using System.Data.SqlClient;


    /// <summary>
    /// A single entry is addressed by Guid. Every method forwards unchanged to
    /// DiagnosiPersonalizzateBase.
    /// </summary>
    public class DiagnosiPersonalizzate : DiagnosiPersonalizzateBase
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
        public dati_DiagnosiPersonalizzate getItem(Guid uid)
        {
            return base_getItem(uid);
        }
        
        /// <summary>
        /// This takes no patient code and returns whatever list the base builds.
        /// </summary>
        public List<dati_DiagnosiPersonalizzate> getList()
        {
            return base_getList();
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_DiagnosiPersonalizzate item)
        {
            return base_Salva(item);
        }
    }
