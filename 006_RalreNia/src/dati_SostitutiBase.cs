/*
 * Holds one Sostituti record as string properties, and base_IsValid requires both key fields
 * before a save.
 */
using System;
using System.Data.SqlClient;
public abstract class dati_SostitutiBase
{
		#region Properties
		public virtual string cf { get; set; }
		public virtual string medpresc { get; set; }
		public virtual string cognome { get; set; }
		public virtual string nome { get; set; }
		public virtual string numordine { get; set; }
		public virtual string password { get; set; }
		public virtual string tiposostituto { get; set; }
		#endregion
		/// <summary>
		/// Returns false when CF or MedPresc is null or empty. The other fields may be empty.
		/// </summary>
		protected bool base_IsValid()
		{
			if ((String.IsNullOrEmpty(Convert.ToString(cf))
						|| String.IsNullOrEmpty(Convert.ToString(medpresc))))
			{ return false; }
			return true;
		}
}
