/*
 * Defines an abstract record of settable, overridable values: numbers, yes/no flags, text and one
 * date, identified by codice, anno and cf. It has one protected check that derived types can call
 * to refuse an incomplete record. No database command is built here; the type only carries values.
 */
namespace RalreNia {
	using System;
	using System.Data.SqlClient;


    /// <summary>
    /// Every property is virtual, so a derived type can override any of them. Unset values keep the
    /// C# defaults (0, false, null, DateTime.MinValue), and for codice and anno the check below
    /// treats that 0 as missing.
    /// </summary>
    public abstract class dati_SchedaFragilitaBase {
        public virtual int codice { get; set; }
        public virtual int anno { get; set; }
        public virtual DateTime datacompilazione { get; set; }
        public virtual string pdrnominativo { get; set; }
        public virtual string pdrindirizzo { get; set; }
        public virtual string pdrtelefono { get; set; }
        public virtual int vive { get; set; }
        public virtual bool fumo { get; set; }
        public virtual bool alcool { get; set; }
        public virtual int tipoalcool { get; set; }
        public virtual int fisica { get; set; }
        public virtual int incurinaria { get; set; }
        public virtual int incfecale { get; set; }
        public virtual double peso { get; set; }
        public virtual double altezza { get; set; }
        public virtual int tipopeso { get; set; }
        public virtual string descpeso { get; set; }
        public virtual bool cerebrovascolare { get; set; }
        public virtual bool cardiovascolare { get; set; }
        public virtual bool broncopneumopatiacronica { get; set; }
        public virtual bool mentale { get; set; }
        public virtual bool neoplasie { get; set; }
        public virtual bool dismetabolica { get; set; }
        public virtual bool insrenalecronica { get; set; }
        public virtual bool insepatica { get; set; }
        public virtual bool malattiaaltro { get; set; }
        public virtual string descmalattiaaltro { get; set; }
        public virtual bool diuretici { get; set; }
        public virtual bool betabloccanti { get; set; }
        public virtual bool calcioantagonisti { get; set; }
        public virtual bool anticoagulantiantiaggreganti { get; set; }
        public virtual bool antidiabetici { get; set; }
        public virtual bool antidislipidemici { get; set; }
        public virtual bool antipsicotici { get; set; }
        public virtual bool antidepressivi { get; set; }
        public virtual bool antiepilettici { get; set; }
        public virtual bool antiparkinsoniani { get; set; }
        public virtual bool cortisonici { get; set; }
        public virtual bool ormonitiroidei { get; set; }
        public virtual bool inlistastampata { get; set; }
        public virtual string cf { get; set; }

		/// <summary>
		/// Returns false when codice or anno is 0 or cf is null or empty, and true otherwise. No
		/// other property is looked at, so a record with only those three set passes.
		/// </summary>
		protected bool base_IsValid() {
			if (this.codice == 0) return false;
			if (this.anno == 0) return false;
			// Convert.ToString hands a string back as it is, so IsNullOrEmpty catches both a null
			// and an empty cf.
			if (String.IsNullOrEmpty(Convert.ToString(this.cf))) return false;
			return true;
		}
	}
}
