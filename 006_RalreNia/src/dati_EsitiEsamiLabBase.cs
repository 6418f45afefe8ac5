/*
 * Holds one EsitiEsamiLab row as overridable properties, and base_IsValid checks that the required
 * ones are set.
 */
using System;


	public abstract class dati_EsitiEsamiLabBase
	{

        public virtual DateTime datapresc {get;set;}

         public virtual string codicepaz {get;set;}

         public virtual string codiceesame {get;set;}

         public virtual string laboratorio {get;set;}

         public virtual DateTime dataeff {get;set;}

         public virtual DateTime datareg {get;set;}

         public virtual double risnum {get;set;}

         public virtual string ristesto {get;set;}

         public virtual double valmin {get;set;}

         public virtual double valmax {get;set;}

         public virtual int pr {get;set;}

		protected bool base_IsValid() {
			// Year 1 marks an unset DateTime, since default(DateTime) is 0001-01-01. dataeff and
			// datareg get the same test, and pr must be non-zero. laboratorio, risnum, ristesto,
			// valmin and valmax are not checked.
			if (datapresc.Year==1)
				return false;
			if (string.IsNullOrEmpty(Convert.ToString(codicepaz)))
				return false;
			if (string.IsNullOrEmpty(Convert.ToString(codiceesame)))
				return false;
			if (dataeff.Year==1)
				return false;
			if (datareg.Year==1)
				return false;
			if (pr==0)
				return false;
			return true;
		}
	}
