namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: Encounter
    /// </summary>
    [GuidAttribute("b803c650-babf-4cef-8e20-38cf50ef990e")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEncounter : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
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
            // DispId 1002 is shared by all interfaces here; keep it fixed for late-bound callers.
            get; set;
        }

        #region Elementi (IEncounter)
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
        /// Rappresenta l\'elemento: id
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IIICollection Id {get;}

        /// <summary>
        /// Rappresenta l\'elemento: code
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.ICD Code { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: text
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IED Text { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: statusCode
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.ICS StatusCode { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: effectiveTime
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IIVL_TS EffectiveTime { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: priorityCode
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.ICE PriorityCode { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: subject
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.ISubject Subject {
                    // In this type Text is an IED element, not the string Text of the data types,
                    // so text is set through that object. Subject is a single object. The
                    // participations below (specimen, performer, author, informant, participant,
                    // entryRelationship, reference, precondition) are getter-only collections:
                    // fill them with Add or Append and empty them with Clear, because they cannot
                    // be assigned.
                    get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: specimen
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.ISpecimenCollection Specimen {get;}

        /// <summary>
        /// Rappresenta l\'elemento: performer
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IPerformer2Collection Performer {get;}

        /// <summary>
        /// Rappresenta l\'elemento: author
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IAuthorCollection Author {get;}

        /// <summary>
        /// Rappresenta l\'elemento: informant
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IInformant12Collection Informant {get;}

        /// <summary>
        /// Rappresenta l\'elemento: participant
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IParticipant2Collection Participant {get;}

        /// <summary>
        /// Rappresenta l\'elemento: entryRelationship
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship {get;}

        /// <summary>
        /// Rappresenta l\'elemento: reference
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IReferenceCollection Reference {get;}

        /// <summary>
        /// Rappresenta l\'elemento: precondition
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IPreconditionCollection Precondition {get;}
        #endregion

        #region Attributi (IEncounter)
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
        /// Rappresenta l\'attributo: classCode
        /// </summary>
        /// <remarks>
        /// use = required
        /// </remarks>
        string ClassCode {
            // Required by the schema yet typed as a string, so nothing here stops it being left
            // null or empty.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: moodCode
        /// </summary>
        /// <remarks>
        /// use = required
        /// </remarks>
        HL7SDK.Cda.x_DocumentEncounterMood MoodCode {
            // MoodCode is the x_DocumentEncounterMood enum, unlike IEncompassingEncounter, where
            // it is a string. An enum has no null to mean "not set", so choose the value
            // explicitly.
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
