/*
 * Declares the COM-facing contract for an HL7 v3 / CDA object model: a base object that exposes
 * its XML, a lazy flag, its child objects, a clone and its parent, plus a generic collection of
 * such objects. CDA vocabulary enums and typed element and collection interfaces build on that
 * base. Each derived interface re-declares the shared members with `new` and the same DispIds, so
 * IDispatch callers find Xml at 1001, Lazy at 1002, ChildObjects at 2000 and Equals at 1000 on
 * every interface. Typed collections follow one DispId layout: indexer 0, Count 1, Delete 2, Add
 * 3, Append 4, Clear 5, Contains 6, IndexOf 7, Exchange 8 and enumerator -4.
 */
using System;

namespace HL7SDK {
    using System.Collections;
    using System.ComponentModel;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The dual interface serves both vtable and IDispatch clients, and the fixed GUID is the
    /// identity registered COM clients bind to, so changing it breaks existing callers.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("263A5B3F-E6D4-4001-91BA-B74AE3AC4D5B"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IHL73Object
    {

        /// <summary>
        /// Marshalling the argument as IDispatch lets late-bound callers pass any automation
        /// object, and DispId 1000 is repeated on each derived interface's Equals.
        /// </summary>
        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] Object obj);

        [BrowsableAttribute(false), DispId(1001)]
        string Xml { get; }

        [BrowsableAttribute(false), DispId(1002)]
        bool Lazy { get; set; }

        [BrowsableAttribute(false), DispId(2000)]
        IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// ComVisible(false) keeps Clone off the COM interface, so only .NET callers can use it.
        /// </summary>
        [ComVisible(false)]
        IHL73Object Clone();
        
        /// <summary>
        /// Parent is hidden from COM and from property browsers, so COM clients can walk downward
        /// through ChildObjects but have no upward link.
        /// </summary>
        [BrowsableAttribute(false), ComVisible(false)]
        IHL73Object Parent { get; }
    }

    [ComVisibleAttribute(true), GuidAttribute("47FC5972-E951-433A-A68C-5FC5E84E0E01"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IHL73ObjectCollection : IEnumerable
    {
        /// <summary>
        /// DispId 1 for Count matches the number the typed collections use, so scripts read the
        /// size the same way on any collection.
        /// </summary>
        [DispId(1)]
        int Count { get; }

        /// <summary>
        /// DispId 0 makes the indexer the default member, so automation clients can write coll(i)
        /// without naming it.
        /// </summary>
        [DispId(0)]
        IHL73Object this[int index] { get; }

        /// <summary>
        /// DispId -4 marks the enumerator that For Each in automation clients asks for, and `new`
        /// is needed to attach that DispId to the member inherited from IEnumerable.
        /// </summary>
        [DispId(-4)]
        new IEnumerator GetEnumerator();
    }

    /// <summary>
    /// The handler takes one IHL73Object per call and returns nothing, and being internal it cannot
    /// be used outside this assembly.
    /// </summary>
    internal delegate void TraverserEventHandler(IHL73Object item);
}

namespace HL7SDK.Cda {
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Security;
    using System.Xml;
    using System.Xml.Schema;
    using System.Xml.Serialization;

    /// <summary>
    /// Each enum member has an explicit value starting at 0, because COM clients pass these
    /// numbers; reordering or renumbering members would change what a stored or passed number
    /// means.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("d702d9ca-3ffc-47a1-a97d-9951e0a125b5")]
    public enum ActClassSupply {
        
        SPLY = 0,
        
        DIET = 1,
    }

    [ComVisibleAttribute(true), GuidAttribute("9b8f5867-d3a7-41c2-a911-1b968167940e")]
    public enum ActClinicalDocument {
        
        DOCCLIN = 0,
        
        CDALVLONE = 1,
    }

    [ComVisibleAttribute(true), GuidAttribute("93c97e2f-46f6-4f04-abd7-0c62d017c43e")]
    public enum ActRelationshipFulfills {
        
        FLFS = 0,
        
        OCCR = 1,
        
        OREF = 2,
        
        SCH = 3,
    }

    [ComVisibleAttribute(true), GuidAttribute("3ebc4e93-83ab-469f-8287-2834bcd8a61e")]
    public enum ActRelationshipHasComponent {
        
        COMP = 0,
        
        ARR = 1,
        
        CTRLV = 2,
        
        DEP = 3,
    }

    [ComVisibleAttribute(true), GuidAttribute("fcb2f041-deb7-41bb-b1a4-226e0dfa0fa8")]
    public enum BinaryDataEncoding {
        
        B64 = 0,
        
        TXT = 1,
    }

    [ComVisibleAttribute(true), GuidAttribute("4fe2019c-c254-42e5-9bc0-f967b66b0d30")]
    public enum CompressionAlgorithm {
        
        DF = 0,
        
        GZ = 1,
        
        Z = 2,
        
        ZL = 3,
    }

    [ComVisibleAttribute(true), GuidAttribute("76b4664f-3a1d-4730-b4be-771c21df6d04")]
    public enum EntityClassDevice {
        
        DEV = 0,
        
        CER = 1,
        
        MODDV = 2,
    }

    [ComVisibleAttribute(true), GuidAttribute("1dab675b-0d36-4595-a3ca-b7b7e8932647")]
    public enum EntityClassPlace {
        
        PLC = 0,
        
        CITY = 1,
        
        COUNTRY = 2,
        
        COUNTY = 3,
        
        PROVINCE = 4,
    }

    [ComVisibleAttribute(true), GuidAttribute("02cec153-4cd6-4bc5-ba2f-1d6748f75599")]
    public enum EntityDeterminerDetermined {
        
        KIND = 0,
        
        QUANTIFIED_KIND = 1,
    }

    /// <summary>
    /// IAD inherits Xml, Lazy and ChildObjects from both IHL73Object and IANY, so it re-declares
    /// them with `new` to settle the C# ambiguity and keep the same DispIds.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("f8ed63d7-e042-4453-b6b2-1870d7b3bca5"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IAD : IHL73Object, ICDAObject, IANY, IDataTypeElement {
        
        [BrowsableAttribute(false), DispId(1001)]
        new string Xml { get; }

        [BrowsableAttribute(false), DispId(1002)]
        new bool Lazy { get; set; }

        [BrowsableAttribute(false), DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// Items is get-only, so callers change the address parts through the returned
        /// IADXPCollection instead of replacing it.
        /// </summary>
        IADXPCollection Items { get; }

        ISXCM_TSCollection UseablePeriod { get; }

        string Text { get; set; }

        string Use { get; set; }

        bool IsNotOrdered { get; set; }

        /// <summary>
        /// IsNotOrderedSpecified travels with IsNotOrdered so a false value can be told apart from
        /// a value that was never set; the same pairing appears on Compression and NegationInd.
        /// </summary>
        bool IsNotOrderedSpecified { get; set; }

        string NullFlavor { get; set; }

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    /// The indexer, Count, Clear and GetEnumerator are redeclared with `new` so they return IAD and
    /// carry this interface's DispIds instead of those of the base collection interfaces.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("9bdb0058-e018-4ef9-a1fc-6d6bb0671ebc"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IADCollection : ICDACollection, IEnumerable, IEnumerable<IAD> {
        
        [DispId(0)]
        new IAD this[int index] { get; }

        [DispId(1)]
        new int Count { get; }

        /// <summary>
        /// The index is typed as object instead of int, and a bool result is returned.
        /// </summary>
        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(IAD value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(IAD value);

        [DispId(7)]
        int IndexOf(IAD item);

        [DispId(8)]
        void Exchange(IAD item1, IAD item2);

        [DispId(-4)]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// Append takes no argument and returns an IAD, unlike Add, which takes an existing one.
        /// </summary>
        [DispId(4)]
        new IAD Append();
    }

    /// <summary>
    /// IADXP inherits IST, IED and IBIN besides the shared bases, which is why the shared members
    /// are redeclared again here.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("d37877b4-1171-4d14-be86-5ad723aa5d45"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IADXP : IHL73Object, ICDAObject, IST, IED, IBIN, IANY, IDataTypeElement {
        
        [BrowsableAttribute(false), DispId(1001)]
        new string Xml { get; }

        [BrowsableAttribute(false), DispId(1002)]
        new bool Lazy { get; set; }

        [BrowsableAttribute(false), DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        /// <summary>
        /// Compression is a non-nullable enum whose first member is 0, so CompressionSpecified is
        /// what shows whether a value was actually set.
        /// </summary>
        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        /// <summary>
        /// Representation uses BinaryDataEncoding, which has only two members, B64 and TXT.
        /// </summary>
        BinaryDataEncoding Representation { get; set; }

        string Text { get; set; }

        string NullFlavor { get; set; }

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    [ComVisibleAttribute(true), GuidAttribute("868de46e-3d48-4d1d-8f4f-3b602c9e3ed1"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IADXPCollection : ICDACollection, IEnumerable, IEnumerable<IADXP> {
        
        [DispId(0)]
        new IADXP this[int index] { get; }

        [DispId(1)]
        new int Count { get; }

        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(IADXP value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(IADXP value);

        [DispId(7)]
        int IndexOf(IADXP item);

        [DispId(8)]
        void Exchange(IADXP item1, IADXP item2);

        [DispId(-4)]
        new IEnumerator GetEnumerator();

        [DispId(4)]
        new IADXP Append();
    }

    /// <summary>
    /// IANY is the base that IAD, IADXP and IANYNonNull extend, and it adds only NullFlavor to the
    /// shared members.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("ff6b0561-d4e7-4a25-821e-507dfc1cbf3b"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IANY : IHL73Object, ICDAObject, IDataTypeElement {
        
        [BrowsableAttribute(false), DispId(1001)]
        new string Xml { get; }

        [BrowsableAttribute(false), DispId(1002)]
        new bool Lazy { get; set; }

        [BrowsableAttribute(false), DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string NullFlavor { get; set; }

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    /// Unlike the other typed collections here, IANYCollection declares no Append, so DispId 4 is
    /// unused and items can only come in through Add.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("7c7b8ce5-ba1a-47b5-98d4-ee9bd80d29f6"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IANYCollection : ICDACollection, IEnumerable, IEnumerable<IANY> {
        
        [DispId(0)]
        new IANY this[int index] { get; }

        [DispId(1)]
        new int Count { get; }

        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(IANY value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(IANY value);

        [DispId(7)]
        int IndexOf(IANY item);

        [DispId(8)]
        void Exchange(IANY item1, IANY item2);

        [DispId(-4)]
        new IEnumerator GetEnumerator();
    }

    /// <summary>
    /// IANYNonNull declares the same members as IANY, including NullFlavor, and differs only in its
    /// GUID and type identity.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("9aac590a-dbd4-47df-b93b-dcad1e95ed9e"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IANYNonNull : IHL73Object, ICDAObject, IANY, IDataTypeElement {
        
        [BrowsableAttribute(false), DispId(1001)]
        new string Xml { get; }

        [BrowsableAttribute(false), DispId(1002)]
        new bool Lazy { get; set; }

        [BrowsableAttribute(false), DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string NullFlavor { get; set; }

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    [ComVisibleAttribute(true), GuidAttribute("9c11e104-0e3e-4d6f-ba48-2300b896316c"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IAssignedAuthor : IHL73Object, ICDAObject, ICDAElement {
        
        /// <summary>
        /// Item is typed object and marshalled as IDispatch in both directions, so COM callers get
        /// and set it as an automation object pointer.
        /// </summary>
        object Item {
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
            [param: MarshalAs(UnmanagedType.IDispatch)]
            set;
        }

        [BrowsableAttribute(false), DispId(1001)]
        new string Xml { get; }

        [BrowsableAttribute(false), DispId(1002)]
        new bool Lazy { get; set; }

        [BrowsableAttribute(false), DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// The collection-valued members are get-only while the single-valued ones have setters, so
        /// lists are edited in place and single children are swapped whole.
        /// </summary>
        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        IIICollection Id { get; }

        ICE Code { get; set; }

        IADCollection Addr { get; }

        ITELCollection Telecom { get; }

        IPerson AsPerson { get; set; }

        IAuthoringDevice AsAuthoringDevice { get; set; }

        IOrganization RepresentedOrganization { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// ClassCode here is a plain string, while IAct types its ClassCode and MoodCode as enums.
        /// </summary>
        string ClassCode { get; set; }

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    [ComVisibleAttribute(true), GuidAttribute("84e1f401-ea00-460d-99fc-8d4b70d5a6fe"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IAssignedAuthorCollection : ICDACollection, IEnumerable, IEnumerable<IAssignedAuthor> {
        
        [DispId(0)]
        new IAssignedAuthor this[int index] { get; }

        [DispId(1)]
        new int Count { get; }

        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(IAssignedAuthor value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(IAssignedAuthor value);

        [DispId(7)]
        int IndexOf(IAssignedAuthor item);

        [DispId(8)]
        void Exchange(IAssignedAuthor item1, IAssignedAuthor item2);

        [DispId(-4)]
        new IEnumerator GetEnumerator();

        [DispId(4)]
        new IAssignedAuthor Append();
    }

    /// <summary>
    /// IAct follows the IAssignedAuthor layout: get-only collections for repeating children and
    /// get/set properties for single children, with NullFlavor, ClassCode, MoodCode and NegationInd
    /// last.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("859fbbfd-8067-4c9b-b408-5c371412269c"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IAct : IHL73Object, ICDAObject, ICDAElement {
        
        [BrowsableAttribute(false), DispId(1001)]
        new string Xml { get; }

        [BrowsableAttribute(false), DispId(1002)]
        new bool Lazy { get; set; }

        [BrowsableAttribute(false), DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        IIICollection Id { get; }

        ICD Code { get; set; }

        IED Text { get; set; }

        IED OriginalText { get; set; }

        ICS StatusCode { get; set; }

        IIVL_TS EffectiveTime { get; set; }

        ICE PriorityCode { get; set; }

        ICS LanguageCode { get; set; }

        ISubject Subject { get; set; }

        ISpecimenCollection Specimen { get; }

        IPerformer2Collection Performer { get; }

        IAuthorCollection Author { get; }

        IInformant12Collection Informant { get; }

        IParticipant2Collection Participant { get; }

        IEntryRelationshipCollection EntryRelationship { get; }

        IReferenceCollection Reference { get; }

        IPreconditionCollection Precondition { get; }

        string NullFlavor { get; set; }

        x_ActClassDocumentEntryAct ClassCode { get; set; }

        x_DocumentActMood MoodCode { get; set; }

        /// <summary>
        /// NegationInd is a non-nullable bool, so NegationIndSpecified is what separates an
        /// explicit false from an absent value.
        /// </summary>
        bool NegationInd { get; set; }

        bool NegationIndSpecified { get; set; }

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    /// IActCollection repeats the IADCollection DispId layout with IAct in place of IAD.
    /// </summary>
    [ComVisibleAttribute(true), GuidAttribute("f6b649f2-75d8-4a24-a0a8-a7047715bc9d"), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface IActCollection : ICDACollection, IEnumerable, IEnumerable<IAct> {
        
        [DispId(0)]
        new IAct this[int index] { get; }

        [DispId(1)]
        new int Count { get; }

        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(IAct value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(IAct value);

        [DispId(7)]
        int IndexOf(IAct item);

        [DispId(8)]
        void Exchange(IAct item1, IAct item2);

        [DispId(-4)]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// Append at DispId 4 returns a new IAct, while Add at DispId 3 takes one the caller
        /// already has.
        /// </summary>
        [DispId(4)]
        new IAct Append();
    }
}
