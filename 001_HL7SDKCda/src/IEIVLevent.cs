namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: EIVLevent
    /// </summary>
    [GuidAttribute("d553e4b3-49ab-4631-98b1-84a7385bb334")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEIVLevent : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICE, HL7SDK.Cda.ICD, HL7SDK.Cda.IANY, HL7SDK.Cda.IDataTypeElement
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
            // Read-only; the XML is produced from the current state.
            get;
        }
        
        /// <summary>
        /// Restituisce o imposta un valore che indica se deve essere effettuata una gestione lazy dell\'istanza corrente.
        /// </summary>
        [DispId(1002)]
        [Browsable(false)]
        bool Lazy {
            // Lazy keeps DispId 1002, like every interface in this namespace.
            get; set;
        }

        #region Elementi (IEIVLevent)
        /// <summary>
        /// Rappresenta l\'elemento: originalText
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IED OriginalText { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: qualifier
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.ICRCollection Qualifier {get;}

        /// <summary>
        /// Rappresenta l\'elemento: translation
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.ICDCollection Translation {get;}
        #endregion

        #region Attributi (IEIVLevent)
        /// <summary>
        /// Rappresenta l\'attributo: code
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string Code {
            // Code, CodeSystem, CodeSystemName, CodeSystemVersion and DisplayName are all optional
            // plain strings. Nothing in the interface ties Code to CodeSystem, so keep the two
            // consistent whenever either one is set.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: codeSystem
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string CodeSystem {
            // CodeSystem gives the system Code belongs to; a Code without it has no system stated
            // in this element.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: codeSystemName
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string CodeSystemName {
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: codeSystemVersion
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string CodeSystemVersion {
            // CodeSystemVersion refers to CodeSystem, so setting it alone gives a version with no
            // system named.
            get; set;
        }
        
        /// <summary>
        /// Rappresenta l\'attributo: displayName
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string DisplayName {
            // DisplayName is a separate string and is not derived from Code; changing Code does
            // not update it.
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
            // NullFlavor is a free string here as well, with no enum behind it.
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
