namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: ENXP
    /// </summary>
    /// <remarks>
    /// The set of bits and their meaning is specified in ANSI X12N Security and Privacy Functional Requirements ASC X12C/2002-
    /// 05.
    /// </remarks>
    [GuidAttribute("dc23286f-d685-4619-ae46-7c81bb65724d")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IENXP : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.IST, HL7SDK.Cda.IED, HL7SDK.Cda.IBIN, HL7SDK.Cda.IANY, HL7SDK.Cda.IDataTypeElement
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
            // Read-only, as on the other element interfaces.
            get;
        }
        
        /// <summary>
        /// Restituisce o imposta un valore che indica se deve essere effettuata una gestione lazy dell\'istanza corrente.
        /// </summary>
        [DispId(1002)]
        [Browsable(false)]
        bool Lazy {
            // DispId 1002 is shared across this namespace; late-bound callers depend on it.
            get; set;
        }

        #region Attributi (IENXP)
        /// <summary>
        /// Rappresenta l\'attributo: partType
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string PartType {
            // PartType is a plain optional string, so a name part with no PartType, or with any
            // text, is accepted at this level.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: qualifier
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string Qualifier {
            // In this type Qualifier is a single string attribute, while IEIVLevent exposes
            // Qualifier as a getter-only collection. Code that handles one cannot be reused for
            // the other.
            get; set;
        }
        #endregion

        #region Elementi (IED)
        /// <summary>
        /// Rappresenta l\'elemento: reference
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.ITEL Reference { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: thumbnail
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.Ithumbnail Thumbnail { get; set; }
        #endregion

        #region Attributi (IED)
        /// <summary>
        /// Rappresenta l\'attributo: mediaType
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string MediaType {
            // These IED members are redeclared because IENXP derives from IED, so a name part can
            // carry a media type, language, reference and thumbnail like any encoded data.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: language
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string Language {
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: compression
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        HL7SDK.Cda.CompressionAlgorithm Compression {
            // As in IED, Compression is an enum without a null state, so only CompressionSpecified
            // decides whether it is written.
            get; set;
        }

        /// <summary>
        /// Restituisce o imposta un valore che indica se l'attributo "Compression" deve essere serializzato e inviato sul documento generato.
        /// </summary>
        /// <remarks>
        /// Usare questa proprietà quando non è desiderato inviare attributi obbligatori per lo schema del documento generato.
        /// </remarks>
        bool CompressionSpecified {
            // Set this to true together with Compression. If it is left false, the compression
            // setting is not sent in the document.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: integrityCheckAlgorithm
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        /// <summary>
        /// Rappresenta l\'attributo: representation
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        HL7SDK.Cda.BinaryDataEncoding Representation { get; set; }
        #endregion
        
        #region Elementi (IANY)
        /// <summary>
        /// Rappresenta l\'elemento: text
        /// </summary>
        string Text { get; set; }
        #endregion
        
        #region Attributi (IANY)
        /// <summary>
        /// Rappresenta l\'attributo: nullFlavor
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string NullFlavor {
            // NullFlavor is a free string with no enum behind it.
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
