namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: EntryRelationship
    /// </summary>
    [GuidAttribute("c02c07f3-4ccb-436f-8fe1-9fe3d2a283ab")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEntryRelationship : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
    {
        /// <summary>
        /// Rappresenta l\'elemento non modellato della classe: Any
        /// </summary>
        object Item
        {
            // Item comes back as an IDispatch, so COM callers get a late-bound object. The As...
            // properties below are typed views of this same value.
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get; 
            // The setter takes an IDispatch. Item holds one choice at a time, so setting Item or
            // any As... property replaces the previous target of the relationship.
            [param: MarshalAs(UnmanagedType.IDispatch)]
            set;
        }
        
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
            // DispId 1002 is kept identical on every interface for late-bound callers.
            get; set;
        }

        #region Elementi (IEntryRelationship)
        /// <summary>
        /// Rappresenta l\'elemento: realmCode
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.ICSCollection RealmCode {get;}

        /// <summary>
        /// Rappresenta l\'elemento: typeId
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: templateId
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IIICollection TemplateId {get;}

        /// <summary>
        /// Rappresenta l\'elemento: sequenceNumber
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IINT SequenceNumber { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: seperatableInd
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IBL SeperatableInd { get; set; }
        #endregion

        #region Scelte (IEntryRelationship)
        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: regionOfInterest
        /// </summary>
        HL7SDK.Cda.IRegionOfInterest AsRegionOfInterest { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: supply
        /// </summary>
        HL7SDK.Cda.ISupply AsSupply { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: observation
        /// </summary>
        HL7SDK.Cda.IObservation AsObservation { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: observationMedia
        /// </summary>
        HL7SDK.Cda.IObservationMedia AsObservationMedia { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: act
        /// </summary>
        HL7SDK.Cda.IAct AsAct { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: encounter
        /// </summary>
        HL7SDK.Cda.IEncounter AsEncounter { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: substanceAdministration
        /// </summary>
        HL7SDK.Cda.ISubstanceAdministration AsSubstanceAdministration { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: organizer
        /// </summary>
        HL7SDK.Cda.IOrganizer AsOrganizer { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: procedure
        /// </summary>
        HL7SDK.Cda.IProcedure AsProcedure { get; set; }
        #endregion

        #region Attributi (IEntryRelationship)
        /// <summary>
        /// Rappresenta l\'attributo: nullFlavor
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string NullFlavor {
            // SequenceNumber and SeperatableInd above are IINT and IBL objects, not int and bool,
            // so unlike the bool attributes below they can be null. NullFlavor is a free string.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: typeCode
        /// </summary>
        /// <remarks>
        /// use = required
        /// </remarks>
        HL7SDK.Cda.x_ActRelationshipEntryRelationship TypeCode {
            // TypeCode uses x_ActRelationshipEntryRelationship, a different enum from the
            // x_ActRelationshipEntry used by IEntry, so a value cannot be copied directly between
            // the two.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: inversionInd
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        bool InversionInd {
            // A bool cannot tell false from "not given", so InversionIndSpecified marks whether
            // this attribute is present.
            get; set;
        }

        /// <summary>
        /// Restituisce o imposta un valore che indica se l'attributo "InversionInd" deve essere serializzato e inviato sul documento generato.
        /// </summary>
        /// <remarks>
        /// Usare questa proprietà quando non è desiderato inviare attributi obbligatori per lo schema del documento generato.
        /// </remarks>
        bool InversionIndSpecified {
            // Set this to true whenever InversionInd must appear, including when its value is
            // false.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: contextConductionInd
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        bool ContextConductionInd {
            // Only InversionInd and NegationInd have a Specified companion in this interface. For
            // ContextConductionInd, false and "not given" look the same through this interface.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: negationInd
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        bool NegationInd {
            // NegationInd is a bool, paired with NegationIndSpecified to tell a written false from
            // an absent attribute.
            get; set;
        }

        /// <summary>
        /// Restituisce o imposta un valore che indica se l'attributo "NegationInd" deve essere serializzato e inviato sul documento generato.
        /// </summary>
        /// <remarks>
        /// Usare questa proprietà quando non è desiderato inviare attributi obbligatori per lo schema del documento generato.
        /// </remarks>
        bool NegationIndSpecified {
            // Set this to true together with NegationInd whenever the attribute must appear. If it
            // stays false, the negation is not sent.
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
