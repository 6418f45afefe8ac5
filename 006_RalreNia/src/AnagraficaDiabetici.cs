using System;
using System.Collections.Generic;
using System.Data.SqlClient;



    /// <summary>
    /// A single record is addressed by its Guid, but the list is selected by the patient code.
    /// Every method forwards to AnagraficaDiabeticiBase.
    /// </summary>
    public class AnagraficaDiabetici : AnagraficaDiabeticiBase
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
        public dati_AnagraficaDiabetici getItem(Guid uid)
        {
            return base_getItem(uid);
        }
        
        /// <summary>
        /// Restituisce la lista dei record presenti nella tabella sqlServer
        /// </summary>
        public List<dati_AnagraficaDiabetici> getList(string codice)
        {
            return base_getList(codice);
        }

        /// <summary>
        /// Salva sul database l'oggetto passato
        /// </summary>
        public bool Salva(dati_AnagraficaDiabetici item)
        {
            return base_Salva(item);
        }
    }

    public class dati_AnagraficaDiabetici : dati_AnagraficaDiabeticiBase
    {
        /// <summary>
        /// This exposes base_IsValid unchanged. The checks belong to the base class.
        /// </summary>
        public bool IsValid() { return base_IsValid(); }
    }
