/*
 * Declares dual COM interfaces for narrative elements, the thumbnail data type and the clinical
 * document root. Ithumbnail and IClinicalDocument redeclare the inherited Xml, Lazy, ChildObjects
 * and Equals with new, which gives these members fixed DispIds 1001, 1002, 2000 and 1000 on the
 * interface itself.
 */
namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Common base of the narrative (StrucDoc) elements; what IStrucDocElementCollection holds.
    /// </summary>
    [ComVisible(true), Guid("3a5c1e0f-6b1d-4b8e-9a52-2f0f5d9c7a11"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocElement : IHL73Object, ICDAObject
    {
    }

    /// <summary>
    /// Interfaccia che tipizza l'elemento: thumbnail (an ED)
    /// </summary>
    [ComVisible(true), Guid("6f0c2d44-8a3e-4a37-b1b0-0e6a2c4d9f21"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface Ithumbnail : IHL73Object, ICDAObject, IED, IBIN, IANY, IDataTypeElement
    {
        /// <summary>
        /// Browsable(false) hides the member from property browsers; COM callers can still use it.
        /// </summary>
        [DispId(1001), Browsable(false)]
        new string Xml { get; }

        [DispId(1002), Browsable(false)]
        new bool Lazy { get; set; }

        [DispId(2000), Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// MarshalAs IDispatch makes COM pass the compared object as an IDispatch pointer rather
        /// than as a VARIANT.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    /// Interfaccia che tipizza l'elemento: ClinicalDocument (CDA R2 header and body)
    /// </summary>
    [ComVisible(true), Guid("0c8b6f4e-2f1a-4d0c-8e0e-5b7a9a3d6c31"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IClinicalDocument : IHL73Object, ICDAObject, ICDAElement
    {
        /// <summary>
        /// Member order fixes the vtable slots that early-bound callers of a dual interface use, so
        /// add new members only at the end.
        /// </summary>
        [DispId(1001), Browsable(false)]
        new string Xml { get; }

        [DispId(1002), Browsable(false)]
        new bool Lazy { get; set; }

        [DispId(2000), Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// Collection-valued members such as this one have only a getter: callers add or remove
        /// items through the returned collection rather than replacing it.
        /// </summary>
        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        III Id { get; set; }

        ICE Code { get; set; }

        IST Title { get; set; }

        ITS EffectiveTime { get; set; }

        ICE ConfidentialityCode { get; set; }

        ICS LanguageCode { get; set; }

        III SetId { get; set; }

        IINT VersionNumber { get; set; }

        IRecordTargetCollection RecordTarget { get; }

        IAuthorCollection Author { get; }

        /// <summary>
        /// Single-valued members like this have a setter, and because they carry no DispId
        /// attribute they have no fixed dispatch number.
        /// </summary>
        ICustodian Custodian { get; set; }

        ILegalAuthenticator LegalAuthenticator { get; set; }

        IParticipant1Collection Participant { get; }

        IDocumentationOfCollection DocumentationOf { get; }

        IRelatedDocumentCollection RelatedDocument { get; }

        IComponent1 ComponentOf { get; set; }

        IComponent2 Component { get; set; }

        string NullFlavor { get; set; }

        string ClassCode { get; set; }

        string MoodCode { get; set; }

        /// <summary>
        /// Writes the document as CDA R2 XML to the given file.
        /// </summary>
        void Save(string path);

        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }
}
