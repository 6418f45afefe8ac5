/*
 * Declares COM-visible dual interfaces for CDA objects: typed data values, the Section,
 * ServiceEvent and Specimen elements, and indexed collections of them. Each interface fixes a
 * GUID, and most members fix a DispId, so late-bound scripting callers and early-bound clients
 * reach the same members. Those IDs, and the declared member order that sets a dual interface's
 * vtable, must not change without breaking compiled clients. Elements point to data-value
 * interfaces and to collections of child elements, so a document is walked as a tree. ISXPR_TS
 * likewise nests ISXCM_TS items through a collection.
 */
namespace HL7SDK.Cda {
    
    
    /// <summary>
    /// Typed collection of IResponsibleParty items exposed to COM. It inherits
    /// IEnumerable&lt;IResponsibleParty&gt; for C# foreach and also declares its own enumerator for
    /// COM callers. The DispId layout here is shared by every collection interface that follows: 0
    /// indexer, 1 Count, 2 Delete, 3 Add, 4 Append, 5 Clear, 6 Contains, 7 IndexOf, 8 Exchange, -4
    /// enumerator.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("b56c303a-ce9f-472b-98aa-bfb9bd0f3cb9")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IResponsiblePartyCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IResponsibleParty> {
        
        /// <summary>
        /// DispId 0 makes the indexer the default member, so a late-bound caller can write coll(i)
        /// without naming the property. It has only a getter, so items go in through Add or Append,
        /// never by assigning to a position.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        IResponsibleParty this[int index] {
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            get;
        }
        
        /// <summary>
        /// Read-only count with DispId 1. Paired with the int indexer, it lets a COM caller walk
        /// items by position where For Each is not available.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        int Count {
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            get;
        }
        
        /// <summary>
        /// index is typed object, which COM marshals as a VARIANT, so the signature itself does not
        /// limit callers to an int. The bool result gives the caller an outcome to check.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        bool Delete(object index);
        
        /// <summary>
        /// Takes an item the caller already holds, whereas Append takes no argument and hands an
        /// item back.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Add(IResponsibleParty value);
        
        /// <summary>
        /// DispId 5 comes after a gap because DispId 4 belongs to Append, declared last. Late-bound
        /// callers bind by these numbers while early-bound callers bind by declaration order, so
        /// renumbering or reordering either one breaks existing clients.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Clear();
        
        /// <summary>
        /// Looks up by item reference rather than by position. How two items are judged equal is
        /// decided by the implementing class, not by this declaration.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        bool Contains(IResponsibleParty value);
        
        /// <summary>
        /// Returns an int position, which can be passed back to the indexer or used with Count to
        /// bound a loop.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        int IndexOf(IResponsibleParty item);
        
        /// <summary>
        /// Takes two item references rather than two positions, so both items have to be located in
        /// the collection before anything can change.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void Exchange(IResponsibleParty item1, IResponsibleParty item2);
        
        /// <summary>
        /// DispId -4 is the COM ID for a new-enumerator member, which is what a For Each loop in a
        /// scripting client calls. This non-generic signature matches IEnumerable.GetEnumerator, so
        /// one public method can serve both. IEnumerable&lt;IResponsibleParty&gt;.GetEnumerator
        /// still needs its own implementation.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Takes nothing and returns an IResponsibleParty. It lets a COM caller get an item from
        /// the collection itself instead of creating one elsewhere and calling Add.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        IResponsibleParty Append();
    }
    
    /// <summary>
    /// Data value that combines code members (Code through DisplayName) with every text and
    /// encoding member of IST, which it inherits. Its first four members use the same
    /// 1000/1001/1002/2000 DispIds as every element and data-value interface declared here, so one
    /// late-bound call reaches Xml or Equals on any of them.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("5fd89585-0ef2-436d-a097-b1d7fd736ba0")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISC : IHL73Object, ICDAObject, IST, IED, IBIN, IANY, IDataTypeElement {
        
        /// <summary>
        /// Read-only, and hidden from property grids and designers by Browsable(false). DispId 1001
        /// matches the Xml member on each sibling interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        /// <summary>
        /// Settable flag with DispId 1002, also hidden from designers. Its effect comes from the
        /// implementing class, since nothing in this declaration ties it to Xml or ChildObjects.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        /// <summary>
        /// Getter only, so callers can read and change the child collection in place but cannot
        /// replace it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        /// <summary>
        /// obj is marshaled as an IDispatch pointer, so a COM caller must pass an automation
        /// object. A number or string has no IDispatch to marshal and can't be passed here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        /// <summary>
        /// From here down no DispIdAttribute is given, so these members get IDs assigned by the
        /// interop layer rather than fixed ones. Inserting a member above them can shift what a
        /// late-bound caller reaches.
        /// </summary>
        string Code {
            get;
            set;
        }
        
        string CodeSystem {
            get;
            set;
        }
        
        string CodeSystemName {
            get;
            set;
        }
        
        string CodeSystemVersion {
            get;
            set;
        }
        
        string DisplayName {
            get;
            set;
        }
        
        /// <summary>
        /// An ITEL object rather than a plain string, so a reference carries whatever members ITEL
        /// declares.
        /// </summary>
        ITEL Reference {
            get;
            set;
        }
        
        /// <summary>
        /// Typed Ithumbnail; the lower-case name is the type's actual name and must be kept as
        /// written.
        /// </summary>
        Ithumbnail Thumbnail {
            get;
            set;
        }
        
        string MediaType {
            get;
            set;
        }
        
        string Language {
            get;
            set;
        }
        
        /// <summary>
        /// CompressionAlgorithm is an enum, a value type with no null, so reading Compression alone
        /// cannot show that no value was given.
        /// </summary>
        CompressionAlgorithm Compression {
            get;
            set;
        }
        
        /// <summary>
        /// Companion flag for Compression. Check it before trusting Compression, and keep both in
        /// mind when changing either.
        /// </summary>
        bool CompressionSpecified {
            get;
            set;
        }
        
        /// <summary>
        /// The property has the same name as its enum type. C# resolves each use by context, so
        /// inside an implementation the name can mean either the type or the member.
        /// </summary>
        IntegrityCheckAlgorithm IntegrityCheckAlgorithm {
            get;
            set;
        }
        
        /// <summary>
        /// BinaryDataEncoding is an enum, so this always holds some member of it, and no Specified
        /// flag is declared to mark it absent.
        /// </summary>
        BinaryDataEncoding Representation {
            get;
            set;
        }
        
        /// <summary>
        /// Plain string content; this interface applies no length or format rule to it.
        /// </summary>
        string Text {
            get;
            set;
        }
        
        /// <summary>
        /// A free string rather than an enum, so this declaration does not restrict which values
        /// can be stored.
        /// </summary>
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Data value holding an IPQ Origin, an IPQ Scale and a string Digits. Unlike the ISXCM_*
    /// interfaces it has no Operator, and it does not inherit IQTY.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("b84678cc-a27e-4e28-8dba-3817ce8e48e9")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISLIST_PQ : IHL73Object, ICDAObject, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        /// <summary>
        /// Origin and Scale are both IPQ objects here. ISLIST_TS keeps Scale as IPQ but changes
        /// Origin to ITS.
        /// </summary>
        IPQ Origin {
            get;
            set;
        }
        
        IPQ Scale {
            get;
            set;
        }
        
        /// <summary>
        /// Typed string, so this interface places no numeric format on what is stored.
        /// </summary>
        string Digits {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Same layout and DispIds as ISLIST_PQ, except Origin is an ITS. Scale stays an IPQ, so the
    /// two interfaces differ only in their origin type.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("04a40f49-4091-4c8e-9434-343aff6282d8")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISLIST_TS : IHL73Object, ICDAObject, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        ITS Origin {
            get;
            set;
        }
        
        IPQ Scale {
            get;
            set;
        }
        
        string Digits {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Text-and-encoding data value that ISC inherits. ISC repeats every property declared here and
    /// adds the code members, so a change to this member list should be matched in ISC.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("c681f0ee-c1f5-439e-b310-b3042e4c806b")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IST : IHL73Object, ICDAObject, IED, IBIN, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        ITEL Reference {
            get;
            set;
        }
        
        Ithumbnail Thumbnail {
            get;
            set;
        }
        
        string MediaType {
            get;
            set;
        }
        
        string Language {
            get;
            set;
        }
        
        /// <summary>
        /// Same value-type pairing as in ISC, where CompressionSpecified is the only way to tell
        /// whether Compression was given.
        /// </summary>
        CompressionAlgorithm Compression {
            get;
            set;
        }
        
        bool CompressionSpecified {
            get;
            set;
        }
        
        IntegrityCheckAlgorithm IntegrityCheckAlgorithm {
            get;
            set;
        }
        
        BinaryDataEncoding Representation {
            get;
            set;
        }
        
        string Text {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Coded value with a set operator. OriginalText is an IED, and Qualifier and Translation are
    /// get-only collections, so callers add to them in place rather than assigning new ones.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("305fe2bb-6677-4074-8441-c756287cf0ed")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXCM_CD : IHL73Object, ICDAObject, ICD, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        /// <summary>
        /// Operator is added over the inherited data type by each ISXCM_* interface and by
        /// ISXPR_TS. SetOperator is an enum, so it always holds some value, and no Specified flag
        /// marks it as absent.
        /// </summary>
        SetOperator Operator {
            get;
            set;
        }
        
        IED OriginalText {
            get;
            set;
        }
        
        /// <summary>
        /// ICRCollection without a setter; the collection object stays the same and only its
        /// contents change.
        /// </summary>
        ICRCollection Qualifier {
            get;
        }
        
        /// <summary>
        /// ICDCollection of further coded values, also get-only.
        /// </summary>
        ICDCollection Translation {
            get;
        }
        
        string Code {
            get;
            set;
        }
        
        string CodeSystem {
            get;
            set;
        }
        
        string CodeSystemName {
            get;
            set;
        }
        
        string CodeSystemVersion {
            get;
            set;
        }
        
        string DisplayName {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Integer data value with a set operator.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("b9fce32b-4ce3-42a3-8b5f-61037a32524f")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXCM_INT : IHL73Object, ICDAObject, IINT, IQTY, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        SetOperator Operator {
            get;
            set;
        }
        
        /// <summary>
        /// int range is -2,147,483,648 to 2,147,483,647. A source value such as 3,000,000,000
        /// cannot be stored here without loss or an overflow.
        /// </summary>
        int Value {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Money data value with a set operator and a Currency string.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("25625122-1906-4a7e-a310-b15e23bf4865")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXCM_MO : IHL73Object, ICDAObject, IMO, IQTY, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        SetOperator Operator {
            get;
            set;
        }
        
        /// <summary>
        /// decimal rather than the double used by ISXCM_PQ and ISXCM_REAL, so base-10 amounts stay
        /// exact. For example 0.10 + 0.20 is exactly 0.30 in decimal, while the double sum is
        /// 0.30000000000000004.
        /// </summary>
        decimal Value {
            get;
            set;
        }
        
        /// <summary>
        /// A plain string, so nothing in this interface checks that Value and Currency belong
        /// together.
        /// </summary>
        string Currency {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Physical quantity with a set operator plus a spread: a StandardDeviation and a
    /// DistributionType. It inherits IPPD_PQ and IPQ and re-declares their value, unit and
    /// translation members.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("4ff358db-f06d-4f96-b9dc-db23e83a64da")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXCM_PPD_PQ : IHL73Object, ICDAObject, IPPD_PQ, IPQ, IQTY, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        SetOperator Operator {
            get;
            set;
        }
        
        /// <summary>
        /// double, so values that look equal after arithmetic may differ in the last bits; compare
        /// with a tolerance rather than ==.
        /// </summary>
        double Value {
            get;
            set;
        }
        
        /// <summary>
        /// A full IPQ object rather than a bare number, so it can be null and carries its own
        /// members apart from Value and Unit here.
        /// </summary>
        IPQ StandardDeviation {
            get;
            set;
        }
        
        /// <summary>
        /// ProbabilityDistributionType is an enum and can't be null. DistributionTypeSpecified
        /// below is the flag that says whether a value is present.
        /// </summary>
        ProbabilityDistributionType DistributionType {
            get;
            set;
        }
        
        bool DistributionTypeSpecified {
            get;
            set;
        }
        
        /// <summary>
        /// Get-only IPQRCollection; entries are added to the existing collection.
        /// </summary>
        IPQRCollection Translation {
            get;
        }
        
        /// <summary>
        /// Free string; Value and Unit are set independently, and nothing here keeps them
        /// consistent.
        /// </summary>
        string Unit {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Time-point counterpart of ISXCM_PPD_PQ. The spread still uses an IPQ StandardDeviation and
    /// the same DistributionType pair, while the point itself is a string Value with an AsDateTime
    /// view.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("35dcabbc-4af5-4aed-8adf-3754ee5500ff")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXCM_PPD_TS : IHL73Object, ICDAObject, IPPD_TS, ITS, IQTY, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        SetOperator Operator {
            get;
            set;
        }
        
        IPQ StandardDeviation {
            get;
            set;
        }
        
        ProbabilityDistributionType DistributionType {
            get;
            set;
        }
        
        bool DistributionTypeSpecified {
            get;
            set;
        }
        
        /// <summary>
        /// System.DateTime is a value type with no null, so reading AsDateTime alone cannot show
        /// that no time is present.
        /// </summary>
        System.DateTime AsDateTime {
            get;
            set;
        }
        
        /// <summary>
        /// No setter is exposed through this interface, so callers read this flag but cannot set it
        /// directly.
        /// </summary>
        bool DateTimeSpecified {
            get;
        }
        
        /// <summary>
        /// Typed string rather than DateTime, so it can hold text that has no exact System.DateTime
        /// form. The declaration does not say how Value and AsDateTime relate.
        /// </summary>
        string Value {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Physical quantity with a set operator. It has ISXCM_PPD_PQ's Value, Unit and Translation,
    /// but no StandardDeviation or distribution members.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("c2ac00d2-f97a-4436-b8de-3845bf25dfd2")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXCM_PQ : IHL73Object, ICDAObject, IPQ, IQTY, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        SetOperator Operator {
            get;
            set;
        }
        
        /// <summary>
        /// double, so 0.1 + 0.2 yields 0.30000000000000004; equality tests need a tolerance.
        /// </summary>
        double Value {
            get;
            set;
        }
        
        /// <summary>
        /// Get-only IPQRCollection, the same type ISXCM_PPD_PQ uses for its Translation.
        /// </summary>
        IPQRCollection Translation {
            get;
        }
        
        string Unit {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Real-number data value with a set operator. It has no Unit and no Translation, unlike
    /// ISXCM_PQ, which also stores a double.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("98d9d429-d6a3-4319-8976-87e2d357e966")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXCM_REAL : IHL73Object, ICDAObject, IREAL, IQTY, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        SetOperator Operator {
            get;
            set;
        }
        
        double Value {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Time-point data value with a set operator. It is ISXCM_PPD_TS without the StandardDeviation
    /// and distribution members, and it is the base type that ISXPR_TS extends.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("b28ae557-bbd0-4c24-b9c6-6e30c376154d")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXCM_TS : IHL73Object, ICDAObject, ITS, IQTY, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        SetOperator Operator {
            get;
            set;
        }
        
        /// <summary>
        /// As in ISXCM_PPD_TS, this DateTime view cannot be null. The read-only DateTimeSpecified
        /// below is what reports presence.
        /// </summary>
        System.DateTime AsDateTime {
            get;
            set;
        }
        
        bool DateTimeSpecified {
            get;
        }
        
        string Value {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Collection of ISXCM_TS items. It is the type of ISXPR_TS.Comp, and since ISXPR_TS is itself
    /// an ISXCM_TS, entries here may be nested expressions.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("f57d6c21-38ba-435d-8c77-420dd7204bd6")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXCM_TSCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<ISXCM_TS> {
        
        /// <summary>
        /// Default member (DispId 0) returning ISXCM_TS. An entry may also be an ISXPR_TS, which a
        /// caller can detect with a type test.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        ISXCM_TS this[int index] {
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        int Count {
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            get;
        }
        
        /// <summary>
        /// Same object-typed parameter as the other collections' Delete, so a late-bound caller
        /// passes a VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        bool Delete(object index);
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Add(ISXCM_TS value);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Clear();
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        bool Contains(ISXCM_TS value);
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        int IndexOf(ISXCM_TS item);
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void Exchange(ISXCM_TS item1, ISXCM_TS item2);
        
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Returns an ISXCM_TS from the collection itself without an argument, the counterpart to
        /// Add taking an existing item.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        ISXCM_TS Append();
    }
    
    /// <summary>
    /// Extends ISXCM_TS and adds Comp. Because an ISXPR_TS is itself an ISXCM_TS, it can sit inside
    /// another's Comp, so these values form a tree whose depth this interface does not bound. Code
    /// that walks Comp recursively should expect nesting and guard against an object being added to
    /// its own Comp. AsDateTime and DateTimeSpecified are not re-declared here but stay reachable
    /// through ISXCM_TS.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("a2f051e2-7d6c-4538-9ef0-f66e5402583a")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISXPR_TS : IHL73Object, ICDAObject, ISXCM_TS, ITS, IQTY, IANY, IDataTypeElement {
        
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        /// <summary>
        /// Get-only, so the component list of an expression is changed through the collection's
        /// Add, Append, Delete and Clear rather than by assignment.
        /// </summary>
        ISXCM_TSCollection Comp {
            get;
        }
        
        /// <summary>
        /// Re-declared with the same type as in ISXCM_TS, so the operator applies to this
        /// expression as a whole, separate from each component's own Operator.
        /// </summary>
        SetOperator Operator {
            get;
            set;
        }
        
        string Value {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Section element. Identifier members (RealmCode, TypeId, TemplateId, Id) come first, then
    /// coded and text content, then child elements through Subject and the Author, Informant, Entry
    /// and Component collections. Nesting comes from Component, an IComponent5Collection.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("61cc13de-d1a7-4930-b082-d4c79243c90a")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISection : IHL73Object, ICDAObject, ICDAElement {
        
        /// <summary>
        /// Here Xml, Lazy and ChildObjects carry the new modifier. A caller holding an ISection
        /// binds to these declarations rather than any same-named inherited member. The DispIds
        /// stay 1001, 1002 and 2000, so late-bound calls reach the same IDs as on the data-value
        /// interfaces.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        /// <summary>
        /// Get-only ICSCollection; a section may carry several realm codes, added in place.
        /// </summary>
        ICSCollection RealmCode {
            get;
        }
        
        /// <summary>
        /// Single IInfrastructureRoottypeId with a setter, unlike the collection-typed TemplateId
        /// below.
        /// </summary>
        IInfrastructureRoottypeId TypeId {
            get;
            set;
        }
        
        IIICollection TemplateId {
            get;
        }
        
        /// <summary>
        /// A single III with a setter, whereas IServiceEvent.Id is an IIICollection. Code moving
        /// identifiers between the two must convert between one value and a list.
        /// </summary>
        III Id {
            get;
            set;
        }
        
        /// <summary>
        /// ICE values with setters; both Code and ConfidentialityCode use the same type.
        /// </summary>
        ICE Code {
            get;
            set;
        }
        
        /// <summary>
        /// An IST, so a section title carries the text and encoding members declared on IST above,
        /// not just a string.
        /// </summary>
        IST Title {
            get;
            set;
        }
        
        /// <summary>
        /// Typed IStrucDocText, separate from the IST Title, so the narrative body and the heading
        /// are distinct objects.
        /// </summary>
        IStrucDocText Text {
            get;
            set;
        }
        
        ICE ConfidentialityCode {
            get;
            set;
        }
        
        ICS LanguageCode {
            get;
            set;
        }
        
        /// <summary>
        /// One ISubject with a setter, not a collection, so assigning replaces any earlier subject.
        /// </summary>
        ISubject Subject {
            get;
            set;
        }
        
        /// <summary>
        /// Author, Informant, Entry and Component are get-only collections. Children are attached
        /// by calling Add or Append on them rather than by assigning a new collection.
        /// </summary>
        IAuthorCollection Author {
            get;
        }
        
        IInformant12Collection Informant {
            get;
        }
        
        IEntryCollection Entry {
            get;
        }
        
        IComponent5Collection Component {
            get;
        }
        
        /// <summary>
        /// A plain string; among the elements declared alongside it, only ISection exposes XmlId.
        /// </summary>
        string XmlId {
            get;
            set;
        }
        
        string NullFlavor {
            get;
            set;
        }
        
        string ClassCode {
            get;
            set;
        }
        
        string MoodCode {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Collection of ISection items with the shared collection DispId layout. Index 0 is the
    /// default member for late-bound access, and -4 supports For Each.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("58176d8a-4c72-416b-b8e6-183611650097")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISectionCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<ISection> {
        
        /// <summary>
        /// Read-only default member returning ISection; a section is put in through Add or Append.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        ISection this[int index] {
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        int Count {
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            get;
        }
        
        /// <summary>
        /// object-typed parameter, marshaled as a VARIANT, with a bool outcome.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        bool Delete(object index);
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Add(ISection value);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Clear();
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        bool Contains(ISection value);
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        int IndexOf(ISection item);
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void Exchange(ISection item1, ISection item2);
        
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Returns an ISection from the collection with no argument, as Append does on the other
        /// collections.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        ISection Append();
    }
    
    /// <summary>
    /// Service-event element. It shares the identifier members of ISection, but its Id is a
    /// collection, its time is an IIVL_TS EffectiveTime, and its participants come through a
    /// Performer collection.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("e7bb2c1c-c178-4890-9ff2-a9edb9a07241")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IServiceEvent : IHL73Object, ICDAObject, ICDAElement {
        
        /// <summary>
        /// Same new-modifier pattern as ISection, keeping DispIds 1001, 1002 and 2000.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        ICSCollection RealmCode {
            get;
        }
        
        IInfrastructureRoottypeId TypeId {
            get;
            set;
        }
        
        IIICollection TemplateId {
            get;
        }
        
        /// <summary>
        /// IIICollection without a setter, so a service event can hold several identifiers where
        /// ISection holds one.
        /// </summary>
        IIICollection Id {
            get;
        }
        
        ICE Code {
            get;
            set;
        }
        
        /// <summary>
        /// An IIVL_TS object with a setter; assigning replaces the whole time value at once.
        /// </summary>
        IIVL_TS EffectiveTime {
            get;
            set;
        }
        
        /// <summary>
        /// Get-only IPerformer1Collection; performers are added in place.
        /// </summary>
        IPerformer1Collection Performer {
            get;
        }
        
        /// <summary>
        /// NullFlavor, ClassCode and MoodCode are marked new here. Callers through IServiceEvent
        /// bind to these declarations rather than any same-named inherited member.
        /// </summary>
        new string NullFlavor {
            get;
            set;
        }
        
        new string ClassCode {
            get;
            set;
        }
        
        new string MoodCode {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Collection of IServiceEvent items, following the same DispId numbering as the other
    /// collections, with Append at 4 despite being declared last.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("8ade6af0-0a62-4d82-a0d5-c210ef0d36ad")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IServiceEventCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IServiceEvent> {
        
        /// <summary>
        /// Default member returning IServiceEvent, read-only like the other indexers.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        IServiceEvent this[int index] {
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        int Count {
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            get;
        }
        
        /// <summary>
        /// Takes object, so the argument reaches the implementation as a VARIANT from late-bound
        /// callers.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        bool Delete(object index);
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Add(IServiceEvent value);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Clear();
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        bool Contains(IServiceEvent value);
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        int IndexOf(IServiceEvent item);
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void Exchange(IServiceEvent item1, IServiceEvent item2);
        
        /// <summary>
        /// DispId -4 lets COM clients use For Each; C# callers can use the inherited
        /// IEnumerable&lt;IServiceEvent&gt; instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        System.Collections.IEnumerator GetEnumerator();
        
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        IServiceEvent Append();
    }
    
    /// <summary>
    /// Specimen element with the same identifier members (RealmCode, TypeId, TemplateId) plus a
    /// single ISpecimenRole. It has TypeCode where the other two elements have ClassCode and
    /// MoodCode.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("893681d7-2d87-4831-b0b8-5deb3f7f6b2f")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISpecimen : IHL73Object, ICDAObject, ICDAElement {
        
        /// <summary>
        /// Same new-modifier block as ISection and IServiceEvent, with unchanged DispIds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1001)]
        [System.ComponentModel.BrowsableAttribute(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispIdAttribute(1001)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1002)]
        [System.ComponentModel.BrowsableAttribute(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            get;
            [System.Runtime.InteropServices.DispIdAttribute(1002)]
            set;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(2000)]
        [System.ComponentModel.BrowsableAttribute(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispIdAttribute(2000)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1000)]
        bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj);
        
        ICSCollection RealmCode {
            get;
        }
        
        IInfrastructureRoottypeId TypeId {
            get;
            set;
        }
        
        IIICollection TemplateId {
            get;
        }
        
        /// <summary>
        /// One ISpecimenRole with a setter, so assigning replaces the previous role.
        /// </summary>
        ISpecimenRole SpecimenRole {
            get;
            set;
        }
        
        new string NullFlavor {
            get;
            set;
        }
        
        /// <summary>
        /// Marked new like NullFlavor, so callers holding an ISpecimen bind to this TypeCode
        /// declaration.
        /// </summary>
        new string TypeCode {
            get;
            set;
        }
    }
    
    /// <summary>
    /// Collection of ISpecimen items with the same member set and DispIds as the other collection
    /// interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("01a8e112-7934-4459-85fc-8f53b30bba30")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface ISpecimenCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<ISpecimen> {
        
        /// <summary>
        /// Read-only default member returning ISpecimen.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(0)]
        ISpecimen this[int index] {
            [System.Runtime.InteropServices.DispIdAttribute(0)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        int Count {
            [System.Runtime.InteropServices.DispIdAttribute(1)]
            get;
        }
        
        /// <summary>
        /// object-typed parameter with a bool result, as in the other collections.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        bool Delete(object index);
        
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void Add(ISpecimen value);
        
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void Clear();
        
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        bool Contains(ISpecimen value);
        
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        int IndexOf(ISpecimen item);
        
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void Exchange(ISpecimen item1, ISpecimen item2);
        
        /// <summary>
        /// COM new-enumerator member (DispId -4), alongside the inherited generic enumerator for C#
        /// callers.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Returns an ISpecimen from the collection with no argument, unlike Add, which takes an
        /// existing item.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        ISpecimen Append();
    }
}
