using System;
using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// A single record is addressed by Guid, while the list is selected by the patient code. Every
    /// method forwards to AppuntamentiBase.
    /// </summary>
    public class Appuntamenti : AppuntamentiBase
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
        public dati_Appuntamenti getItem(Guid uid)
        {
            return base_getItem(uid);
        }
        


        /// <summary>
        /// This returns the base list unchanged.
        /// </summary>
        public List<dati_Appuntamenti> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_Appuntamenti item)
        {
            return base_Salva(item);
        }
    }

    public class dati_Appuntamenti : dati_AppuntamentiBase
    {
        /// <summary>
        /// Validation rules belong to the base class.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
