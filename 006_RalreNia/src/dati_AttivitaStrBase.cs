/*
 * Holds a record made of a key, nineteen bool flags and two ints, valutazione and anno, as
 * settable virtual properties that derived classes can override.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_AttivitaStrBase
{

		public virtual string codice { get; set; }
		public virtual bool tel1 { get; set; }
		public virtual bool tel2 { get; set; }
		public virtual bool tel3 { get; set; }
		public virtual bool tel4 { get; set; }
		public virtual bool ac1 { get; set; }
		public virtual bool ac2 { get; set; }
		public virtual bool ac3 { get; set; }
		public virtual bool ac4 { get; set; }
		public virtual bool tr1 { get; set; }
		public virtual bool tr2 { get; set; }
		public virtual bool tr3 { get; set; }
		public virtual bool tr4 { get; set; }
		public virtual bool tr5 { get; set; }
		public virtual bool far1 { get; set; }
		public virtual bool far2 { get; set; }
		public virtual bool far3 { get; set; }
		public virtual bool den1 { get; set; }
		public virtual bool den2 { get; set; }
		public virtual bool den3 { get; set; }
		public virtual int valutazione { get; set; }
		public virtual int anno { get; set; }
    
        
        /// <summary>
        /// Requires a non-empty codice and a nonzero anno. For example, codice "B2" with anno 0
        /// fails, while any other anno, negative values included, passes. The flags and valutazione
        /// are not checked.
        /// </summary>
        protected bool base_IsValid()
        {
            if (string.IsNullOrEmpty(Convert.ToString(codice))
                || (anno == 0)

                )
            {
                return false;
            }

            return true;
        }

}
