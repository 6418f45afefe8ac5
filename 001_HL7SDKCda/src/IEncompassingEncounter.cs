namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: EncompassingEncounter
    /// </summary>
    [GuidAttribute("8f294ae7-2696-4843-aa3b-c87997618366")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEncompassingEncounter : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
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
            // Read-only; the XML is produced from the current state and cannot be written back.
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

        #region Elementi (IEncompassingEncounter)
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
        /// minOccurs = 1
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
        HL7SDK.Cda.ICE Code { get; set; }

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
        /// Rappresenta l\'elemento: dischargeDispositionCode
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.ICE DischargeDispositionCode { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: responsibleParty
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IResponsibleParty ResponsibleParty {
                    // ResponsibleParty and Location are single settable objects (maxOccurs = 1),
                    // so assigning either replaces the previous one. EncounterParticipant, by
                    // contrast, is a getter-only collection filled through Add or Append.
                    get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: encounterParticipant
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = unbounded
        /// </remarks>
        HL7SDK.Cda.IEncounterParticipantCollection EncounterParticipant {get;}

        /// <summary>
        /// Rappresenta l\'elemento: location
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.ILocation Location {
                    // Optional; a null Location is allowed by the interface.
                    get; set; }
        #endregion

        #region Attributi (IEncompassingEncounter)
        /// <summary>
        /// Rappresenta l\'attributo: nullFlavor
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string NullFlavor {
            // NullFlavor is a free string; no enum limits its values.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: classCode
        /// </summary>
        /// <remarks>
        /// use = required
        /// </remarks>
        string ClassCode {
            // The schema requires ClassCode and MoodCode here, and at least one entry in Id
            // (minOccurs = 1). All of them must be filled before the XML is used, since the string
            // types allow null and the Id collection starts empty.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: moodCode
        /// </summary>
        /// <remarks>
        /// use = required
        /// </remarks>
        string MoodCode {
            // MoodCode is a plain string here, while IEncounter types it as
            // x_DocumentEncounterMood. Values set through this interface are not checked against
            // any enum.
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
