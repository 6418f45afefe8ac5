#region Using
using System;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Xml.Serialization;
#endregion

/// <summary>
/// Descrizione riassuntiva per dati_RefertiBase
/// </summary>
public abstract class dati_RefertiBase
{
		#region Proprieta Dati Tabella
		/// <summary>
		/// (Nome fisico: Codice) Parte della Chiave Primaria
		/// </summary>
		public virtual int codice 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: DataReg) DataReg
		/// </summary>
		public virtual DateTime datareg 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: DataEff) DataEff
		/// </summary>
		public virtual DateTime dataeff 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: Ospedale) Ospedale
		/// </summary>
		public virtual string ospedale 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: Referto) Referto
		/// </summary>
		public virtual string referto 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: MedPresc) Parte della Chiave Primaria
		/// </summary>
		public virtual string medpresc 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: Esito) Esito
		/// </summary>
		public virtual string esito 
		{ get; 
		    set; 
		}

		#endregion
		#region IsValid
		/// <summary>
		/// Valida l'oggetto REFERTI restituendo true se è valido, false se non è valido
		/// </summary>
		protected bool base_IsValid()
		{
			// A codice of 0, the int default, counts as unset, so a report with Codice 0 can never
			// be saved. medpresc must be non-empty. The dates, Ospedale, Referto and Esito are not
			// checked.
			if (codice == 0 || String.IsNullOrEmpty(Convert.ToString(medpresc)))
			{
				return false;
			}
			return true;
		}
		#endregion
}
