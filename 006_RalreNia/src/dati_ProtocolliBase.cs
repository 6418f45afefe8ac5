#region Using
using System;
using System.Data.SqlTypes;
using System.Data.SqlClient;
using System.Xml.Serialization;
#endregion

/// <summary>
/// Descrizione riassuntiva per dati_ProtocolliBase
/// </summary>
public abstract class dati_ProtocolliBase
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
		/// (Nome fisico: DescrizioneDiagnosi) DescrizioneDiagnosi
		/// </summary>
		public virtual string descrizionediagnosi 
		{ get; 
		    set; 
		}

		/// <summary>
		/// (Nome fisico: CodPresc) CodPresc
		/// </summary>
		public virtual string codpresc 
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
		/// (Nome fisico: TipoPresc) TipoPresc
		/// </summary>
		public virtual string tipopresc 
		{ get; 
		    set; 
		}

		#endregion
		#region IsValid
		/// <summary>
		/// Valida l'oggetto PROTOCOLLI restituendo true se è valido, false se non è valido
		/// </summary>
		protected bool base_IsValid()
		{
			// Only uid is examined here. codicediagnosi, codpresc, tipopresc and both descriptions
			// may be null or empty and still pass, and reach inserisci or modifica as they are.
			if (uid == Guid.Empty)
			{
				return false;
			}
			return true;
		}
		#endregion
}
