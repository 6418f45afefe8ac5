namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: ED
    /// </summary>
    /// <remarks>
    /// The set of bits and their meaning is specified in ANSI X12N Security and Privacy Functional Requirements ASC X12C/2002-
    /// 05.
    /// </remarks>
    [GuidAttribute("ed6fdbff-0948-4680-827a-ae2976506156")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IED : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.IBIN, HL7SDK.Cda.IANY, HL7SDK.Cda.IDataTypeElement
    {
        /// <summary>
        /// Rappresenta l\'oggetto collezione: ChildObjects
        /// </summary>
        [DispId(2000)]
        [Browsable(false)]
        HL7SDK.IHL73ObjectCollection ChildObjects {get;}

        /// <summary>
        /// Raw bytes of the integrity check. The algorithm that produced them is held separately in
        /// IntegrityCheckAlgorithm, so change the two together or the bytes no longer match the
        /// declared algorithm. Across COM a byte array passes as a SAFEARRAY of bytes.
        /// </summary>
        byte[] IntegrityCheck { get; set; }

        /// <summary>
        /// Restituisce la rappresentazione Xml dell\'istanza corrente.
        /// </summary>
        [DispId(1001)]
        [Browsable(false)]
        string Xml {
            // Read-only: the XML is built from the current state and cannot be assigned back
            // through this property.
            get;
        }
        
        /// <summary>
        /// Restituisce o imposta un valore che indica se deve essere effettuata una gestione lazy dell\'istanza corrente.
        /// </summary>
        [DispId(1002)]
        [Browsable(false)]
        bool Lazy {
            // DispIds 1000, 1001, 1002 and 2000 repeat on every interface in this namespace.
            // Late-bound callers therefore reach Equals, Xml, Lazy and ChildObjects by the same ID
            // on any type, so these numbers must not change.
            get; set;
        }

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
            // An enum has no null, so CompressionSpecified decides whether this attribute is
            // written. Setting only Compression leaves it out of the document while that flag is
            // false.
            get; set;
        }

        /// <summary>
        /// Restituisce o imposta un valore che indica se l'attributo "Compression" deve essere serializzato e inviato sul documento generato.
        /// </summary>
        /// <remarks>
        /// Usare questa proprietà quando non è desiderato inviare attributi obbligatori per lo schema del documento generato.
        /// </remarks>
        bool CompressionSpecified {
            // Set this to true together with Compression whenever the attribute must appear.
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
