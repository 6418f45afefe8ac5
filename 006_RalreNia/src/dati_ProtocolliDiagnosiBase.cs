#region Using
using System;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Xml.Serialization;
#endregion

/// <summary>
/// Descrizione riassuntiva per dati_ProtocolliDiagnosiBase
/// </summary>
public abstract class dati_ProtocolliDiagnosiBase
{
		#region Proprieta Dati Tabella
		/// <summary>
		/// (Nome fisico: UID) UID
		/// </summary>
		public virtual Guid uid 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: CodiceDiagnosi) CodiceDiagnosi
		/// </summary>
		public virtual string codicediagnosi 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: Descrizione) Descrizione
		/// </summary>
		public virtual string descrizione 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: CodiceDiagnosiAssociata) CodiceDiagnosiAssociata
		/// </summary>
		public virtual string codicediagnosiassociata 
		{ get; 
		    set; 
		}

		#endregion
		#region IsValid
		/// <summary>
		/// Valida l'oggetto PROTOCOLLIDIAGNOSI restituendo true se è valido, false se non è valido
		/// </summary>
		protected bool base_IsValid()
		{
			// Besides uid, both codicediagnosi and codicediagnosiassociata must be non-empty, and
			// null and "" are rejected alike. Descrizione is not checked.
			if (uid == Guid.Empty || String.IsNullOrEmpty(Convert.ToString(codicediagnosi)) || String.IsNullOrEmpty(Convert.ToString(codicediagnosiassociata)))
			{
				return false;
			}
			return true;
		}
		#endregion
}
