/*
 * Holds one FarmaciTicket row. base_IsValid only requires uid to differ from Guid.Empty.
 */
using System;


	public abstract class dati_FarmaciTicketBase
	{

        public virtual Guid uid {get;set;}

         public virtual string codfarmoatc {get;set;}

         public virtual string codese {get;set;}

		protected bool base_IsValid() {
			if (uid == Guid.Empty)
				return false;
			return true;
		}
	}
