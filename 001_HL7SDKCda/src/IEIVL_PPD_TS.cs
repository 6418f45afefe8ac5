namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: EIVL_PPD_TS
    /// </summary>
    [GuidAttribute("77750fb9-5679-4aec-b420-9de27a25ea99")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEIVL_PPD_TS : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ISXCM_PPD_TS, HL7SDK.Cda.IPPD_TS, HL7SDK.Cda.ITS, HL7SDK.Cda.IQTY, HL7SDK.Cda.IANY, HL7SDK.Cda.IDataTypeElement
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
            // Read-only, as on every element interface here; the XML cannot be assigned back.
            get;
        }
        
        /// <summary>
        /// Restituisce o imposta un valore che indica se deve essere effettuata una gestione lazy dell\'istanza corrente.
        /// </summary>
        [DispId(1002)]
        [Browsable(false)]
        bool Lazy {
            // Lazy keeps DispId 1002 on all interfaces, and late-bound code depends on that number
            // staying fixed.
            get; set;
        }

        #region Elementi (IEIVL_PPD_TS)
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
        HL7SDK.Cda.IIVL_PPD_PQ Offset {
                    // Offset here is an interval of PPD_PQ, while IEIVL_TS uses IIVL_PQ for the
                    // same element. An offset cannot be moved between the two interfaces without
                    // conversion.
                    get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: operator
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.SetOperator Operator { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: standardDeviation
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IPQ StandardDeviation { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: distributionType
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.ProbabilityDistributionType DistributionType { get; set; }

        /// <summary>
        /// Restituisce o imposta un valore che indica se l\'elemento "DistributionType" deve essere serializzato e inviato sul documento generato.
        /// </summary>
        /// <remarks>
        /// Usare questa proprietà quando non è desiderato inviare elementi obbligatori per lo schema del documento generato.
        /// </remarks>
        bool DistributionTypeSpecified {
            // DistributionType is an enum with no null state, so this flag alone decides whether
            // the element is written. If it stays false, the element is omitted even after
            // DistributionType has been set.
            get; set;
        }
        #endregion
        
        #region Elementi (IANY)
        /// <summary>
        /// Rappresenta l\'elemento: value
        /// </summary>
        string Value {
            // Value is a plain string here, so the interface itself imposes no time format on it.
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
            // A free string; no enum limits the nullFlavor values that can be set.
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
