#region Using
using System;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Xml.Serialization;
#endregion

/// <summary>
/// Descrizione riassuntiva per dati_RegistroASLBase
/// </summary>
public abstract class dati_RegistroASLBase
{
		#region Proprieta Dati Tabella
		/// <summary>
		/// (Nome fisico: Codice) Parte della Chiave Primaria
		/// </summary>
		public virtual string codice 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: CodFarm) Parte della Chiave Primaria
		/// </summary>
		public virtual string codfarm 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: DataInizio) Parte della Chiave Primaria
		/// </summary>
		public virtual DateTime datainizio 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: DataFine) DataFine
		/// </summary>
		public virtual DateTime datafine 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: QuantMax) QuantMax
		/// </summary>
		public virtual int quantmax 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: QuantPresc) QuantPresc
		/// </summary>
		public virtual int quantpresc 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: Protocollo) Protocollo
		/// </summary>
		public virtual string protocollo 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: Ente) Ente
		/// </summary>
		public virtual string ente 
		{ get; 
		    set; 
		}

		#endregion
		#region IsValid
		/// <summary>
		/// Valida l'oggetto REGISTROASL restituendo true se è valido, false se non è valido
		/// </summary>
		protected bool base_IsValid()
		{
			// Year 1 marks a DateTime left at its default, and 0 marks an unset quantity. Both
			// codes, both dates and both quantities must be set. For example, QuantMax 10 with
			// QuantPresc 0 is refused, while QuantMax 10 with QuantPresc 3 passes.
			if (String.IsNullOrEmpty(Convert.ToString(codice)) || String.IsNullOrEmpty(Convert.ToString(codfarm)) || datainizio.Year == 1 || datafine.Year == 1 || quantmax == 0 || quantpresc == 0)
			{
				return false;
			}
			return true;
		}
		#endregion
}
