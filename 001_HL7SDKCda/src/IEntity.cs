namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interfaccia che tipizza l'elemento: Entity
    /// </summary>
    [GuidAttribute("4360b98c-445f-45c4-903b-8b7f481571d4")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    [ComVisibleAttribute(true)]
    public interface IEntity : HL7SDK.IHL73Object, HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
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
            // DispId 1002 is kept the same on every interface for late-bound callers.
            get; set;
        }

        #region Elementi (IEntity)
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
        HL7SDK.Cda.ICE Code { get; set; }

        /// <summary>
        /// Rappresenta l\'elemento: desc
        /// </summary>
        /// <remarks>
        /// xml:space = default
        /// minOccurs = 0
        /// maxOccurs = 1
        /// </remarks>
        HL7SDK.Cda.IED Desc { get; set; }
        #endregion

        #region Attributi (IEntity)
        /// <summary>
        /// Rappresenta l\'attributo: nullFlavor
        /// </summary>
        /// <remarks>
        /// use = optional
        /// </remarks>
        string NullFlavor {
            // Desc above is an IED, not a string, so description text goes into that object.
            // NullFlavor is a free string.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: classCode
        /// </summary>
        /// <remarks>
        /// use = min  = optional
        /// </remarks>
        string ClassCode {
            // ClassCode and DeterminerCode are optional per the remarks and typed as plain
            // strings, so no enum limits the values set here.
            get; set;
        }

        /// <summary>
        /// Rappresenta l\'attributo: determinerCode
        /// </summary>
        /// <remarks>
        /// use = min  = optional
        /// </remarks>
        string DeterminerCode {
            // DeterminerCode is independent of ClassCode; the interface does not check the two
            // against each other.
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
