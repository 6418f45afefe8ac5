/*
 * Holds one Famiglia row as overridable properties. base_IsValid requires a non-empty uid and a
 * non-empty codicefamiglia and checks nothing else.
 */
using System;


	public abstract class dati_FamigliaBase
	{

        public virtual Guid uid {get;set;}

         public virtual string codicefamiglia {get;set;}

         public virtual string cognome {get;set;}

         public virtual string nome {get;set;}

         public virtual string sesso {get;set;}

         public virtual string cf {get;set;}

         public virtual string gradoparentela {get;set;}

		protected bool base_IsValid() {
			if (uid == Guid.Empty)
				return false;
			if (string.IsNullOrEmpty(Convert.ToString(codicefamiglia)))
				return false;
			return true;
		}
	}
