namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: EIVL_TS
    /// </summary>
    [GuidAttribute("2eced17a-bc80-41bc-b8d3-8573aa9981a7")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEIVL_TS : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ISXCM_TS, HL7SDK.Cda.ITS, HL7SDK.Cda.IQTY, HL7SDK.Cda.IANY, HL7SDK.Cda.IDataTypeElement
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
            // Read-only; the XML is derived from the instance and cannot be written back.
            get;
        }
        
        /// <summary>
        /// Restituisce o imposta un valore che indica se deve essere effettuata una gestione lazy dell\'istanza corrente.
        /// </summary>
        [DispId(1002)]
        [Browsable(false)]
        bool Lazy {
            // DispId 1002 is shared with every other interface here, so late-bound callers rely on
            // it staying the same.
            get; set;
        }

        #region Elementi (IEIVL_TS)
        /// <summary>
        /// Rappresenta l\'elemento: event
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IEIVLevent Event { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: offset
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IIVL_PQ Offset { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: operator
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.SetOperator Operator { get; set; }
        #endregion
        
        #region Elementi (IANY)
        /// <summary>
        /// Rappresenta l\'elemento: value
        /// </summary>
        string Value {
            // Value comes through IANY as a string. Unlike IEIVL_PPD_TS, this type has no standard
            // deviation or distribution type, only event, offset and operator.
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
            // NullFlavor is a free string, not an enum, so this level accepts any value.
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
