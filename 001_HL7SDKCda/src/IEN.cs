namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: EN
    /// </summary>
    [GuidAttribute("e85dd8be-619d-49df-bf83-7abe64aa3828")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEN : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.IANY, HL7SDK.Cda.IDataTypeElement
    {
        /// <summary>
        /// Rappresenta l\'oggetto collezione: ChildObjects
        /// </summary>
        [DispId(2000)]
        [Browsable(false)]
        HL7SDK.IHL73ObjectCollection ChildObjects {get;}
        
        /// <summary>
        /// Restituisce la rappresentazione Xml dell\'istanza corrente.
        /// </summary>
        [DispId(1001)]
        [Browsable(false)]
        string Xml {
            // Read-only; the XML is produced from the current state and cannot be assigned back.
            get;
        }
        
        /// <summary>
        /// Restituisce o imposta un valore che indica se deve essere effettuata una gestione lazy dell\'istanza corrente.
        /// </summary>
        [DispId(1002)]
        [Browsable(false)]
        bool Lazy {
            // DispId 1002, shared across all interfaces here; keep it unchanged for late-bound
            // callers.
            get; set;
        }

        #region Elementi (IEN)
        /// <summary>
        /// Rappresenta l\'elemento: items
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IENXPCollection Items {get;}

        /// <summary>
        /// Rappresenta l\'elemento: validTime
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IIVL_TS ValidTime { get; set; }
        #endregion
        
        #region Elementi (IANY)
        /// <summary>
        /// Rappresenta l\'elemento: text
        /// </summary>
        string Text { get; set; }
        #endregion

        #region Attributi (IEN)
        /// <summary>
        /// Rappresenta l\'attributo: use
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string Use {
            // Use is one string, not a list type, so several use codes must be written into this
            // single value. The interface neither splits nor checks them.
            get; set;
        }
        #endregion
        
        #region Attributi (IANY)
        /// <summary>
        /// Rappresenta l\'attributo: nullFlavor
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string NullFlavor {
            // NullFlavor is a free string, so this level accepts any value.
            get; set;
        }
        #endregion

        #region Metodi/Funzioni

        /// <summary>
        /// Restituisce il valore di verità della proprietà.
        /// </summary>
        /// <param name="obj">Istanza dell'oggetto con la quale confrontare l'istanza corrente.</param>
        /// <returns><b>true</b> se <i>obj</i> ha lo stesso valore dell'istanza corrente; altrimenti <b>false</b>.</returns>
        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        #endregion
    }
}
