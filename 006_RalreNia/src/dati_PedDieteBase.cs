/*
 * Holds the nome, testo and codmed values of a PedDiete record. base_IsValid requires nome and
 * codmed to be non-empty and leaves testo unchecked.
 */
using System;using System.Collections.Generic;using System.Linq;using System.Text;
using System.Data.SqlClient;

public abstract class dati_PedDieteBase
{
        public virtual string nome { get; set; }

        public virtual string testo { get; set; }

        public virtual string codmed { get; set; }


        protected bool base_IsValid()  {
            if ( String.IsNullOrEmpty(Convert.ToString(nome)) ||  String.IsNullOrEmpty(Convert.ToString(codmed)) ) {
                return false;
            }
            return true;
        }
}
