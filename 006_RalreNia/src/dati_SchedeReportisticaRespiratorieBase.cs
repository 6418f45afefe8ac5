/*
 * Holds the column values of one SchedeReportisticaRespiratorie record as virtual properties, in
 * the shape that the table's data-access class reads and writes. base_IsValid gives the minimum
 * completeness check that a save requires.
 */
using System;
using System.Data.SqlClient;
public abstract class dati_SchedeReportisticaRespiratorieBase
{
		#region Properties
		public virtual int codice { get; set; }
		public virtual DateTime datacompilazione { get; set; }
		public virtual int anno { get; set; }
		public virtual int revisione { get; set; }
		public virtual int numriacutizzazioni { get; set; }
		public virtual string icd9cm { get; set; }
		public virtual int famiglia { get; set; }
		public virtual bool spirometria { get; set; }
		public virtual int ricoveri { get; set; }
		public virtual int gina { get; set; }
		public virtual string fev1 { get; set; }
		public virtual string pef { get; set; }
		public virtual bool f0 { get; set; }
		public virtual bool f1 { get; set; }
		public virtual bool f2 { get; set; }
		public virtual bool f3 { get; set; }
		public virtual bool f4 { get; set; }
		public virtual bool f5 { get; set; }
		public virtual bool f6 { get; set; }
		public virtual bool f7 { get; set; }
		public virtual bool f8 { get; set; }
		public virtual bool f9 { get; set; }
		public virtual string cf { get; set; }
		#endregion
		/// <summary>
		/// Rejects a record whose Codice, Anno or Revisione is zero or whose CF is null or empty.
		/// For example, Anno 2021, Revisione 0 is invalid, and so is a record with all numbers set
		/// but cf null.
		/// </summary>
		protected bool base_IsValid()
		{
			if ((codice == 0
						|| anno == 0
						|| revisione == 0
						|| String.IsNullOrEmpty(Convert.ToString(cf))))
			{ return false; }
			return true;
		}
}
