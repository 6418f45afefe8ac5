namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: Entry
    /// </summary>
    [GuidAttribute("48e94811-a309-4fce-a021-1c4f2cf80189")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEntry : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
    {
        /// <summary>
        /// Rappresenta l\'elemento non modellato della classe: Any
        /// </summary>
        object Item
        {
            // Item comes back as an IDispatch, so COM callers get a late-bound object and must
            // find its type themselves. The As... properties below are typed views of this same
            // value.
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get; 
            // The setter takes an IDispatch, so only an object exposing IDispatch can be stored.
            // Item holds one choice at a time, and setting Item or any As... property replaces the
            // previous clinical statement.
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
            // Read-only; the XML is produced from the current state.
            get;
        }
        
        /// <summary>
        /// Restituisce o imposta un valore che indica se deve essere effettuata una gestione lazy dell\'istanza corrente.
        /// </summary>
        [DispId(1002)]
        [Browsable(false)]
        bool Lazy {
            // DispId 1002 is shared across all interfaces here; keep it unchanged.
            get; set;
        }

        #region Elementi (IEntry)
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
        #endregion

        #region Scelte (IEntry)
        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: observationMedia
        /// </summary>
        HL7SDK.Cda.IObservationMedia AsObservationMedia { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: act
        /// </summary>
        HL7SDK.Cda.IAct AsAct { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: organizer
        /// </summary>
        HL7SDK.Cda.IOrganizer AsOrganizer { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: procedure
        /// </summary>
        HL7SDK.Cda.IProcedure AsProcedure { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: regionOfInterest
        /// </summary>
        HL7SDK.Cda.IRegionOfInterest AsRegionOfInterest { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: observation
        /// </summary>
        HL7SDK.Cda.IObservation AsObservation { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: supply
        /// </summary>
        HL7SDK.Cda.ISupply AsSupply { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: substanceAdministration
        /// </summary>
        HL7SDK.Cda.ISubstanceAdministration AsSubstanceAdministration { get; set; }

        /// <summary>
        /// Restituisce o imposta l\'elemento Item come: encounter
        /// </summary>
        HL7SDK.Cda.IEncounter AsEncounter { get; set; }
        #endregion

        #region Attributi (IEntry)
        /// <summary>
        /// Rappresenta l\'attributo: nullFlavor
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string NullFlavor {
            // NullFlavor is a free string; this level accepts any value.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: typeCode
        /// </summary>
        /// <remarks>
        /// use = required
        /// </remarks>
        HL7SDK.Cda.x_ActRelationshipEntry TypeCode {
            // TypeCode is required. As an enum it has no null state, so set it on purpose.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: contextConductionInd
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        bool ContextConductionInd {
            // A bool cannot tell false from "not given", so ContextConductionIndSpecified marks
            // whether the attribute is present.
            get; set;
        }

        /// <summary>
        /// Restituisce o imposta un valore che indica se l'attributo "ContextConductionInd" deve essere serializzato e inviato sul documento generato.
        /// </summary>
        /// <remarks>
        /// Usare questa proprietà quando non è desiderato inviare attributi obbligatori per lo schema del documento generato.
        /// </remarks>
        bool ContextConductionIndSpecified {
            // Set this to true whenever ContextConductionInd must appear, including when its value
            // is false. If it stays false, the attribute is omitted.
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
