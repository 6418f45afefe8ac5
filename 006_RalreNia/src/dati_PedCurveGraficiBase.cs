/*
 * Holds one PedCurveGrafici measurement record: a uid, a codice, a DateTime and nine Double
 * measurements, declared as virtual auto-properties.
 */
using System;using System.Collections.Generic;using System.Linq;using System.Text;
using System.Data.SqlClient;

public abstract class dati_PedCurveGraficiBase
{
        public virtual System.Guid uid { get; set; }

        public virtual string codice { get; set; }

        public virtual System.DateTime data { get; set; }

        public virtual System.Double lunghezza { get; set; }

        public virtual System.Double peso { get; set; }

        public virtual System.Double cranica { get; set; }

        public virtual System.Double bmi { get; set; }

        public virtual System.Double addome { get; set; }

        public virtual System.Double tronco { get; set; }

        public virtual System.Double gamba { get; set; }

        public virtual System.Double torace { get; set; }

        public virtual System.Double pelvi { get; set; }


        /// <summary>
        /// Only uid and codice are checked, so a record with every measurement 0 and data at
        /// DateTime.MinValue still passes.
        /// </summary>
        protected bool base_IsValid()  {
            if ( uid == Guid.Empty ||  String.IsNullOrEmpty(Convert.ToString(codice)) ) {
                return false;
            }
            return true;
        }
}
