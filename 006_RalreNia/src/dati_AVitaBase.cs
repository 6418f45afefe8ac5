/*
 * Holds one AVita record as settable virtual properties named after the table's columns in lower
 * case; AVitaBase fills them from a DataRow and reads them back into SQL parameters. Bool and int
 * properties start at false and 0, which are also the values AVitaBase leaves in place when a
 * column is NULL. Derived classes can override any property and use base_IsValid to require a key.
 */
using System;
using System.Data.SqlClient;

public abstract class dati_AVitaBase
{

		public virtual string codice { get; set; }
		public virtual bool fuma { get; set; }
		public virtual int etafum { get; set; }
		public virtual int sigarette { get; set; }
		public virtual int sigari { get; set; }
		public virtual bool pipa { get; set; }
		public virtual string smesso { get; set; }
		public virtual string diminuito { get; set; }
		public virtual bool alcool { get; set; }
		public virtual int etaalc { get; set; }
		public virtual string terapie { get; set; }
		public virtual string smessoalc { get; set; }
		public virtual int vino { get; set; }
		public virtual int liquori { get; set; }
		public virtual bool preg { get; set; }
		public virtual string descre { get; set; }
		public virtual int caffe { get; set; }
		public virtual bool corretti { get; set; }
		public virtual string desccorretti { get; set; }
		public virtual int attmotoria { get; set; }
		public virtual string descmotoria { get; set; }
		public virtual int sport { get; set; }
		public virtual string descsport { get; set; }
		public virtual string animali { get; set; }
		public virtual string abitazione { get; set; }
		public virtual bool fumaaltro { get; set; }
		public virtual bool droga { get; set; }
		public virtual int etadr { get; set; }
		public virtual int smessodr { get; set; }
		public virtual bool eroina { get; set; }
		public virtual bool cocaina { get; set; }
		public virtual bool marijuana { get; set; }
		public virtual bool altrodr { get; set; }
		public virtual bool invitosmettere { get; set; }
		public virtual bool pedfumo { get; set; }
		public virtual bool pedsigaretta { get; set; }
		public virtual bool pedcamino { get; set; }
		public virtual bool pedscarico { get; set; }
		public virtual bool pedaltro { get; set; }
    
        
        /// <summary>
        /// Valid only when codice is neither null nor empty; whitespace such as " " passes, and no
        /// other property is checked.
        /// </summary>
        protected bool base_IsValid()
        {
            // Convert.ToString on a string returns it unchanged, null included, so IsNullOrEmpty
            // tests codice exactly as stored.
            if (string.IsNullOrEmpty(Convert.ToString(codice))
                

                )
            {
                return false;
            }

            return true;
        }

}
