namespace HL7SDK.Cda {
    /// <summary>
    /// Interface IPIVL_PPD_TS
    /// </summary>
    [System.Runtime.InteropServices.Guid("caf6c7fd-af5a-43d0-a592-c824b5a05a91")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPIVL_PPD_TS : IHL73Object, ICDAObject, ISXCM_PPD_TS {

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            // COM does not carry members inherited from base interfaces into an exported dual
            // interface, so each inherited member is declared again here with new. Dropping one of
            // these declarations hides that member from a COM caller that holds only IPIVL_PPD_TS.
            // The accessor repeats the property's DispId 1001, the same number Xml has on every
            // interface in this file.
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            // A dual interface is also called through vtable slots in declaration order.
            // Reordering or inserting members here shifts the slots for early-bound callers, and
            // changing the Guid above detaches callers registered against it. Browsable(false)
            // keeps Lazy out of property grids without hiding it from COM.
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            // ChildObjects has a getter only and shares DispId 2000 across every interface in this
            // file.
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets or sets Phase
        /// </summary>
        new IIVL_PPD_TS Phase {
            // Phase and the members after it have no explicit DispId, so the runtime assigns their
            // numbers from their position. Moving them can change what late-bound callers resolve.
            // Phase here is IIVL_PPD_TS and Period is IPPD_PQ, whereas IPIVL_TS uses IIVL_TS and
            // IPQ, so the two interfaces cannot share values for these members.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Period
        /// </summary>
        new IPPD_PQ Period {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Alignment
        /// </summary>
        new string Alignment {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets a value indicating whether InstitutionSpecified1
        /// </summary>
        new bool InstitutionSpecified1 {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Operator
        /// </summary>
        new HL7SDK.Cda.SetOperator Operator {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets StandardDeviation
        /// </summary>
        new IPQ StandardDeviation {
            // StandardDeviation is typed IPQ.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets DistributionType
        /// </summary>
        new HL7SDK.Cda.ProbabilityDistributionType DistributionType {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets a value indicating whether DistributionTypeSpecified
        /// </summary>
        new bool DistributionTypeSpecified {
            // DistributionType is an enum and is never null. This flag is the only way to tell an
            // unset distribution type apart from the enum's default member.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the value.
        /// </summary>
        /// <value> The value. </value>
        new string Value {
            // Value here is a string, while IPQ and IPPD_PQ declare Value as a double.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IPIVL_TS
    /// </summary>
    [System.Runtime.InteropServices.Guid("220f6b94-ec21-42f2-aa9a-41574de31f41")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPIVL_TS : IHL73Object, ICDAObject, ISXCM_TS {

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets or sets Phase
        /// </summary>
        new IIVL_TS Phase {
            // Phase here is IIVL_TS and Period is IPQ, unlike IPIVL_PPD_TS, which uses the IPPD
            // variants.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Period
        /// </summary>
        new IPQ Period {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Alignment
        /// </summary>
        new string Alignment {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets a value indicating whether InstitutionSpecified1
        /// </summary>
        new bool InstitutionSpecified1 {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Operator
        /// </summary>
        new HL7SDK.Cda.SetOperator Operator {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the value.
        /// </summary>
        /// <value> The value. </value>
        new string Value {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IPN
    /// </summary>
    [System.Runtime.InteropServices.Guid("9727bf95-9f32-42f7-a40a-58f3f00ce481")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPN : IHL73Object, ICDAObject, IEN {

        /// <summary>
        /// Get Family item
        /// </summary>
        /// <returns>Family</returns>
        string FindENFamily();

        /// <summary>
        /// Get Given item
        /// </summary>
        /// <returns>Given</returns>
        string FindENGiven();

        /// <summary>
        /// Get Suffix item
        /// </summary>
        /// <returns>Suffix</returns>
        string FindENSuffix();

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            // FindENFamily, FindENGiven and FindENSuffix are declared before Xml with no DispId,
            // so the runtime numbers them from their position. Inserting members above them
            // changes those numbers.
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets HL7 specific items
        /// </summary>
        new IENXPCollection Items {
            // Items has a getter only. Callers change name parts through the returned collection
            // rather than by assigning a new one.
            get ;
        }

        /// <summary>
        /// Gets or sets ValidTime
        /// </summary>
        new IIVL_TS ValidTime {
            // ValidTime is typed IIVL_TS, the same interval type used for Time on the participant
            // interfaces.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Text
        /// </summary>
        new string Text {
            // Text here is a string, while IParentDocument exposes Text as an IED.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Use
        /// </summary>
        new string Use {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IPNCollection
    /// </summary>
    [System.Runtime.InteropServices.Guid("1364a9b3-44cf-458d-8b78-3a07ef220c97")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPNCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPN> {

        /// <summary>
        /// Gets index item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        new IPN this[int index] {
            // DispId 0 makes the indexer the default member, so a late-bound caller can write
            // coll(i) without naming it. The same number is used on every collection in this file.
            [System.Runtime.InteropServices.DispId(0)]
            get ;
        }

        /// <summary>
        /// Gets count
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        new int Count {
            // GetEnumerator below carries DispId -4, the number COM's For Each looks up. The
            // generic IEnumerable<IPN> is not visible to COM, so that non-generic enumerator is
            // the only one COM callers get.
            [System.Runtime.InteropServices.DispId(1)]
            get ;
        }

        /// <summary>
        /// Delete item with index id
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        new bool Delete(object index) ;

        /// <summary>
        /// Add item to collection
        /// </summary>
        /// <param name="value">Value to add</param>
        [System.Runtime.InteropServices.DispId(3)]
        new void Add(IPN value) ;

        /// <summary>
        /// Clear the collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        new void Clear() ;

        /// <summary>
        /// Find value in the collection.
        /// </summary>
        /// <param name="value">value to look for</param>
        /// <returns>true if the value is in the collection else false</returns>
        [System.Runtime.InteropServices.DispId(6)]
        new bool Contains(IPN value) ;

        /// <summary>
        /// Find item in the collection.  Return index
        /// </summary>
        /// <param name="item">item to find</param>
        /// <returns>The first index of value in the collection else -1</returns>
        [System.Runtime.InteropServices.DispId(7)]
        new int IndexOf(IPN item) ;

        /// <summary>
        /// Swap item in the collection - switch position of two items in collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        new void Exchange(IPN item1, IPN item2) ;

        /// <summary>
        /// Returns an enumerator that iterates through a collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator() ;

        /// <summary>
        /// Extend and return new item
        /// </summary>
        /// <returns>New item</returns>
        [System.Runtime.InteropServices.DispId(4)]
        new IPN Append() ;
    }

    /// <summary>
    /// Interface IPPD_PQ
    /// </summary>
    [System.Runtime.InteropServices.Guid("849b4314-251f-4898-b41f-a38b0b83a57b")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPPD_PQ : IHL73Object, ICDAObject, IPQ {

        /// <summary>
        /// Gets or sets the value.
        /// </summary>
        new double Value {
            // Value is a double here and in IPQ. In ITS and the set types it is a string, so a
            // late-bound caller gets a different variant type depending on which interface it
            // holds.
            get ;
            set ;
        }

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets or sets StandardDeviation
        /// </summary>
        new IPQ StandardDeviation {
            // StandardDeviation is typed IPQ.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets DistributionType
        /// </summary>
        new HL7SDK.Cda.ProbabilityDistributionType DistributionType {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets a value indicating whether DistributionTypeSpecified
        /// </summary>
        new bool DistributionTypeSpecified {
            // DistributionType is an enum and is never null. This flag separates an unset
            // distribution type from the enum's default member.
            get ;
            set ;
        }

        /// <summary>
        /// Gets Translation
        /// </summary>
        new IPQRCollection Translation {
            // Translation has a getter only. Callers fill the returned collection rather than
            // assigning one.
            get ;
        }

        /// <summary>
        /// Gets or sets Unit
        /// </summary>
        new string Unit {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IPPD_PQCollection
    /// </summary>
    [System.Runtime.InteropServices.Guid("db1f340c-2ff6-4a5b-b9ac-6a40b271539b")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPPD_PQCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPPD_PQ> {

        /// <summary>
        /// Gets index item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        new IPPD_PQ this[int index] {
            // The indexer takes an int, while Delete below takes an object, so a late-bound Delete
            // call is not limited to an integer at compile time.
            [System.Runtime.InteropServices.DispId(0)]
            get ;
        }

        /// <summary>
        /// Gets count
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        new int Count {
            [System.Runtime.InteropServices.DispId(1)]
            get ;
        }

        /// <summary>
        /// Delete item with index id
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        new bool Delete(object index) ;

        /// <summary>
        /// Add item to collection
        /// </summary>
        /// <param name="value">Value to add</param>
        [System.Runtime.InteropServices.DispId(3)]
        new void Add(IPPD_PQ value) ;

        /// <summary>
        /// Clear the collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        new void Clear() ;

        /// <summary>
        /// Find value in the collection.
        /// </summary>
        /// <param name="value">value to look for</param>
        /// <returns>true if the value is in the collection else false</returns>
        [System.Runtime.InteropServices.DispId(6)]
        new bool Contains(IPPD_PQ value) ;

        /// <summary>
        /// Find item in the collection.  Return index
        /// </summary>
        /// <param name="item">item to find</param>
        /// <returns>The first index of value in the collection else -1</returns>
        [System.Runtime.InteropServices.DispId(7)]
        new int IndexOf(IPPD_PQ item) ;

        /// <summary>
        /// Swap item in the collection - switch position of two items in collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        new void Exchange(IPPD_PQ item1, IPPD_PQ item2) ;

        /// <summary>
        /// Returns an enumerator that iterates through a collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator() ;

        /// <summary>
        /// Extend and return new item
        /// </summary>
        /// <returns>New item</returns>
        [System.Runtime.InteropServices.DispId(4)]
        new IPPD_PQ Append() ;
    }

    /// <summary>
    /// Interface IPPD_TS
    /// </summary>
    [System.Runtime.InteropServices.Guid("fa929e40-3743-4db6-bd7e-ce73796eccfd")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPPD_TS : IHL73Object, ICDAObject, ITS {

        /// <summary>
        /// Gets or sets the value as a date and time.
        /// </summary>
        /// <value> The datetimeobject. </value>
        new System.DateTime AsDateTime {
            // AsDateTime is a DateTime struct and is never null. Check DateTimeSpecified before
            // relying on the value read here.
            get ;
            set ;
        }

        /// <summary>
        /// Return whether DateTime spec was set
        /// </summary>
        new bool DateTimeSpecified {
            // DateTimeSpecified has a getter only, so it follows from AsDateTime rather than being
            // set directly. DateTime is a struct and never null, so read this flag before trusting
            // AsDateTime.
            get ;
        }

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets or sets StandardDeviation
        /// </summary>
        new IPQ StandardDeviation {
            // StandardDeviation is typed IPQ.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets DistributionType
        /// </summary>
        new HL7SDK.Cda.ProbabilityDistributionType DistributionType {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets a value indicating whether DistributionTypeSpecified
        /// </summary>
        new bool DistributionTypeSpecified {
            // DistributionType is an enum and is never null. This flag separates an unset
            // distribution type from the enum's default member.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the value.
        /// </summary>
        /// <value> The value. </value>
        new string Value {
            // Value here is a string, while IPQ and IPPD_PQ declare Value as a double.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IPQ
    /// </summary>
    [System.Runtime.InteropServices.Guid("1e8f1f32-db29-4ee8-8908-f804ae0d1c0d")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPQ : IHL73Object, ICDAObject, IQTY {

        /// <summary>
        /// Gets or sets the value.
        /// </summary>
        new double Value {
            // Init has no DispId and returns this, so a caller can chain it, e.g. pq.Init(5).Unit
            // = "mg" sets both in one statement.
            get ;
            set ;
        }

        /// <summary>
        /// Init PQ value
        /// </summary>
        /// <param name="value">Value to use</param>
        /// <returns>This</returns>
        IPQ Init(double value) ;

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets Translation
        /// </summary>
        new IPQRCollection Translation {
            // Translation has a getter only. Callers fill the returned collection rather than
            // assigning one.
            get ;
        }

        /// <summary>
        /// Gets or sets Unit
        /// </summary>
        new string Unit {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IPQCollection
    /// </summary>
    [System.Runtime.InteropServices.Guid("2089d31c-5074-4eb4-bb61-a7dbe14ba337")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPQCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPQ> {

        /// <summary>
        /// Gets index item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        new IPQ this[int index] {
            // DispId 0 makes this indexer the default member, as on the other collections here.
            [System.Runtime.InteropServices.DispId(0)]
            get ;
        }

        /// <summary>
        /// Gets count
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        new int Count {
            [System.Runtime.InteropServices.DispId(1)]
            get ;
        }

        /// <summary>
        /// Delete item with index id
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        new bool Delete(object index) ;

        /// <summary>
        /// Add item to collection
        /// </summary>
        /// <param name="value">Value to add</param>
        [System.Runtime.InteropServices.DispId(3)]
        new void Add(IPQ value) ;

        /// <summary>
        /// Clear the collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        new void Clear() ;

        /// <summary>
        /// Find value in the collection.
        /// </summary>
        /// <param name="value">value to look for</param>
        /// <returns>true if the value is in the collection else false</returns>
        [System.Runtime.InteropServices.DispId(6)]
        new bool Contains(IPQ value) ;

        /// <summary>
        /// Find item in the collection.  Return index
        /// </summary>
        /// <param name="item">item to find</param>
        /// <returns>The first index of value in the collection else -1</returns>
        [System.Runtime.InteropServices.DispId(7)]
        new int IndexOf(IPQ item) ;

        /// <summary>
        /// Swap item in the collection - switch position of two items in collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        new void Exchange(IPQ item1, IPQ item2) ;

        /// <summary>
        /// Returns an enumerator that iterates through a collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator() ;

        /// <summary>
        /// Extend and return new item
        /// </summary>
        /// <returns>New item</returns>
        [System.Runtime.InteropServices.DispId(4)]
        new IPQ Append() ;
    }

    /// <summary>
    /// Interface IPQR
    /// </summary>
    [System.Runtime.InteropServices.Guid("5d1b9f66-e439-45f8-8d73-596a7bb1cac4")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPQR : IHL73Object, ICDAObject, ICV {

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets or sets OriginalText
        /// </summary>
        new IED OriginalText {
            // OriginalText is typed IED and can be replaced through this setter.
            get ;
            set ;
        }

        /// <summary>
        /// Gets Qualifier
        /// </summary>
        new ICRCollection Qualifier {
            // Qualifier has a getter only. Entries are added through the collection.
            get ;
        }

        /// <summary>
        /// Gets Translation
        /// </summary>
        new ICDCollection Translation {
            // Translation here is an ICDCollection, while IPQ and IPPD_PQ expose Translation as an
            // IPQRCollection.
            get ;
        }

        /// <summary>
        /// Gets or sets Code
        /// </summary>
        new string Code {
            // Code, CodeSystem, CodeSystemName, CodeSystemVersion and DisplayName are plain
            // strings, so no enum restricts them.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets CodeSystem
        /// </summary>
        new string CodeSystem {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets CodeSystemName
        /// </summary>
        new string CodeSystemName {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets CodeSystemVersion
        /// </summary>
        new string CodeSystemVersion {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets DisplayName
        /// </summary>
        new string DisplayName {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            // NullFlavor is a string on every interface in this file, so no enum restricts the
            // values a caller may set.
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IPQRCollection
    /// </summary>
    [System.Runtime.InteropServices.Guid("8114b4d4-2924-46aa-a093-9792cb8a0236")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPQRCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPQR> {

        /// <summary>
        /// Gets index item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        new IPQR this[int index] {
            // DispId 0 makes this indexer the default member, as on the other collections here.
            [System.Runtime.InteropServices.DispId(0)]
            get ;
        }

        /// <summary>
        /// Gets count
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        new int Count {
            [System.Runtime.InteropServices.DispId(1)]
            get ;
        }

        /// <summary>
        /// Delete item with index id
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        new bool Delete(object index) ;

        /// <summary>
        /// Add item to collection
        /// </summary>
        /// <param name="value">Value to add</param>
        [System.Runtime.InteropServices.DispId(3)]
        new void Add(IPQR value) ;

        /// <summary>
        /// Clear the collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        new void Clear() ;

        /// <summary>
        /// Find value in the collection.
        /// </summary>
        /// <param name="value">value to look for</param>
        /// <returns>true if the value is in the collection else false</returns>
        [System.Runtime.InteropServices.DispId(6)]
        new bool Contains(IPQR value) ;

        /// <summary>
        /// Find item in the collection.  Return index
        /// </summary>
        /// <param name="item">item to find</param>
        /// <returns>The first index of value in the collection else -1</returns>
        [System.Runtime.InteropServices.DispId(7)]
        new int IndexOf(IPQR item) ;

        /// <summary>
        /// Swap item in the collection - switch position of two items in collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        new void Exchange(IPQR item1, IPQR item2) ;

        /// <summary>
        /// Returns an enumerator that iterates through a collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator() ;

        /// <summary>
        /// Extend and return new item
        /// </summary>
        /// <returns>New item</returns>
        [System.Runtime.InteropServices.DispId(4)]
        new IPQR Append() ;
    }

    /// <summary>
    /// Interface IParentDocument
    /// </summary>
    [System.Runtime.InteropServices.Guid("4b2031c5-8ca6-4e95-ad69-9a9ce78c4256")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IParentDocument : IHL73Object, ICDAObject, ICDAElement {

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets RealmCode
        /// </summary>
        new ICSCollection RealmCode {
            // RealmCode and TemplateId have getters only. Entries go in through the collections'
            // own Add or Append.
            get ;
        }

        /// <summary>
        /// Gets or sets TypeId
        /// </summary>
        new IInfrastructureRoottypeId TypeId {
            // TypeId is settable, whereas RealmCode above has a getter only.
            get ;
            set ;
        }

        /// <summary>
        /// Gets TemplateId
        /// </summary>
        new IIICollection TemplateId {
            get ;
        }

        /// <summary>
        /// Gets Id
        /// </summary>
        new IIICollection Id {
            // Id is a read-only collection here, while SetId below is a single settable III.
            get ;
        }

        /// <summary>
        /// Gets or sets Code
        /// </summary>
        new ICD Code {
            // Code here is an ICD, while IParticipantRole exposes Code as an ICE.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Text
        /// </summary>
        new IED Text {
            // Text here is an IED, while IPN exposes Text as a string.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets SetId
        /// </summary>
        new III SetId {
            // SetId is a single III, while Id above is a read-only collection.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets VersionNumber
        /// </summary>
        new IINT VersionNumber {
            // VersionNumber is typed IINT and can be replaced as a whole through this setter.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets ClassCode
        /// </summary>
        new HL7SDK.Cda.ActClinicalDocument ClassCode {
            // MoodCode below is a plain string, while ClassCode here is an enum paired with a
            // Specified flag.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets a value indicating whether ClassCodeSpecified
        /// </summary>
        new bool ClassCodeSpecified {
            // ClassCode is an ActClinicalDocument enum and is never null. This flag is the only
            // record of whether a class code was set. On IParticipantRole and IPatient, ClassCode
            // is a plain string with no such flag.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets MoodCode
        /// </summary>
        new string MoodCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IParentDocumentCollection
    /// </summary>
    [System.Runtime.InteropServices.Guid("66b4360a-c86c-4d81-a1d8-4661137b6e87")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IParentDocumentCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IParentDocument> {

        /// <summary>
        /// Gets index item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        new IParentDocument this[int index] {
            // DispId 0 makes this indexer the default member, so coll(i) works for late-bound
            // callers.
            [System.Runtime.InteropServices.DispId(0)]
            get ;
        }

        /// <summary>
        /// Gets count
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        new int Count {
            [System.Runtime.InteropServices.DispId(1)]
            get ;
        }

        /// <summary>
        /// Delete item with index id
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        new bool Delete(object index) ;

        /// <summary>
        /// Add item to collection
        /// </summary>
        /// <param name="value">Value to add</param>
        [System.Runtime.InteropServices.DispId(3)]
        new void Add(IParentDocument value) ;

        /// <summary>
        /// Clear the collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        new void Clear() ;

        /// <summary>
        /// Find value in the collection.
        /// </summary>
        /// <param name="value">value to look for</param>
        /// <returns>true if the value is in the collection else false</returns>
        [System.Runtime.InteropServices.DispId(6)]
        new bool Contains(IParentDocument value) ;

        /// <summary>
        /// Find item in the collection.  Return index
        /// </summary>
        /// <param name="item">item to find</param>
        /// <returns>The first index of value in the collection else -1</returns>
        [System.Runtime.InteropServices.DispId(7)]
        new int IndexOf(IParentDocument item) ;

        /// <summary>
        /// Swap item in the collection - switch position of two items in collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        new void Exchange(IParentDocument item1, IParentDocument item2) ;

        /// <summary>
        /// Returns an enumerator that iterates through a collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator() ;

        /// <summary>
        /// Extend and return new item
        /// </summary>
        /// <returns>New item</returns>
        [System.Runtime.InteropServices.DispId(4)]
        new IParentDocument Append() ;
    }

    /// <summary>
    /// Interface IParticipant1
    /// </summary>
    [System.Runtime.InteropServices.Guid("704d4b54-e2c0-42e5-ab2a-134eee03d378")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IParticipant1 : IHL73Object, ICDAObject, ICDAElement {

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets RealmCode
        /// </summary>
        new ICSCollection RealmCode {
            get ;
        }

        /// <summary>
        /// Gets or sets TypeId
        /// </summary>
        new IInfrastructureRoottypeId TypeId {
            get ;
            set ;
        }

        /// <summary>
        /// Gets TemplateId
        /// </summary>
        new IIICollection TemplateId {
            get ;
        }

        /// <summary>
        /// Gets or sets FunctionCode
        /// </summary>
        new ICE FunctionCode {
            // FunctionCode is typed ICE and can be replaced through this setter. IParticipant2 has
            // AwarenessCode in this position instead.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets Time
        /// </summary>
        new IIVL_TS Time {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets AssociatedEntity
        /// </summary>
        new IAssociatedEntity AssociatedEntity {
            // AssociatedEntity here takes the place ParticipantRole has on IParticipant2.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets TypeCode
        /// </summary>
        new string TypeCode {
            // TypeCode and ContextControlCode are plain strings, so no enum restricts the values a
            // caller may set.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets ContextControlCode
        /// </summary>
        new string ContextControlCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IParticipant1Collection
    /// </summary>
    [System.Runtime.InteropServices.Guid("145ddc51-1e6a-444d-a4d6-8b8bfcf34694")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IParticipant1Collection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IParticipant1> {

        /// <summary>
        /// Gets index item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        new IParticipant1 this[int index] {
            // DispId 0 makes this indexer the default member, as on the other collections here.
            [System.Runtime.InteropServices.DispId(0)]
            get ;
        }

        /// <summary>
        /// Gets count
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        new int Count {
            [System.Runtime.InteropServices.DispId(1)]
            get ;
        }

        /// <summary>
        /// Delete item with index id
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        new bool Delete(object index) ;

        /// <summary>
        /// Add item to collection
        /// </summary>
        /// <param name="value">Value to add</param>
        [System.Runtime.InteropServices.DispId(3)]
        new void Add(IParticipant1 value) ;

        /// <summary>
        /// Clear the collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        new void Clear() ;

        /// <summary>
        /// Find value in the collection.
        /// </summary>
        /// <param name="value">value to look for</param>
        /// <returns>true if the value is in the collection else false</returns>
        [System.Runtime.InteropServices.DispId(6)]
        new bool Contains(IParticipant1 value) ;

        /// <summary>
        /// Find item in the collection.  Return index
        /// </summary>
        /// <param name="item">item to find</param>
        /// <returns>The first index of value in the collection else -1</returns>
        [System.Runtime.InteropServices.DispId(7)]
        new int IndexOf(IParticipant1 item) ;

        /// <summary>
        /// Swap item in the collection - switch position of two items in collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        new void Exchange(IParticipant1 item1, IParticipant1 item2) ;

        /// <summary>
        /// Returns an enumerator that iterates through a collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator() ;

        /// <summary>
        /// Extend and return new item
        /// </summary>
        /// <returns>New item</returns>
        [System.Runtime.InteropServices.DispId(4)]
        new IParticipant1 Append() ;
    }

    /// <summary>
    /// Interface IParticipant2
    /// </summary>
    [System.Runtime.InteropServices.Guid("569f3e2f-5c7f-4611-8ecb-de65592374dd")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IParticipant2 : IHL73Object, ICDAObject, ICDAElement {

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets RealmCode
        /// </summary>
        new ICSCollection RealmCode {
            get ;
        }

        /// <summary>
        /// Gets or sets TypeId
        /// </summary>
        new IInfrastructureRoottypeId TypeId {
            get ;
            set ;
        }

        /// <summary>
        /// Gets TemplateId
        /// </summary>
        new IIICollection TemplateId {
            get ;
        }

        /// <summary>
        /// Gets or sets Time
        /// </summary>
        new IIVL_TS Time {
            // Time is typed IIVL_TS, the same interval type IParticipant1 uses for its Time.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets AwarenessCode
        /// </summary>
        new ICE AwarenessCode {
            // AwarenessCode is typed ICE. IParticipant1 has FunctionCode in this position instead.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets ParticipantRole
        /// </summary>
        new IParticipantRole ParticipantRole {
            // ParticipantRole here takes the place AssociatedEntity has on IParticipant1.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets TypeCode
        /// </summary>
        new string TypeCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets ContextControlCode
        /// </summary>
        new string ContextControlCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IParticipant2Collection
    /// </summary>
    [System.Runtime.InteropServices.Guid("a4f6eff3-292c-4650-bfc2-5feab9c79e59")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IParticipant2Collection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IParticipant2> {

        /// <summary>
        /// Gets index item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        new IParticipant2 this[int index] {
            // DispId 0 makes this indexer the default member, as on the other collections here.
            [System.Runtime.InteropServices.DispId(0)]
            get ;
        }

        /// <summary>
        /// Gets count
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        new int Count {
            [System.Runtime.InteropServices.DispId(1)]
            get ;
        }

        /// <summary>
        /// Delete item with index id
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        new bool Delete(object index) ;

        /// <summary>
        /// Add item to collection
        /// </summary>
        /// <param name="value">Value to add</param>
        [System.Runtime.InteropServices.DispId(3)]
        new void Add(IParticipant2 value) ;

        /// <summary>
        /// Clear the collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        new void Clear() ;

        /// <summary>
        /// Find value in the collection.
        /// </summary>
        /// <param name="value">value to look for</param>
        /// <returns>true if the value is in the collection else false</returns>
        [System.Runtime.InteropServices.DispId(6)]
        new bool Contains(IParticipant2 value) ;

        /// <summary>
        /// Find item in the collection.  Return index
        /// </summary>
        /// <param name="item">item to find</param>
        /// <returns>The first index of value in the collection else -1</returns>
        [System.Runtime.InteropServices.DispId(7)]
        new int IndexOf(IParticipant2 item) ;

        /// <summary>
        /// Swap item in the collection - switch position of two items in collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        new void Exchange(IParticipant2 item1, IParticipant2 item2) ;

        /// <summary>
        /// Returns an enumerator that iterates through a collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator() ;

        /// <summary>
        /// Extend and return new item
        /// </summary>
        /// <returns>New item</returns>
        [System.Runtime.InteropServices.DispId(4)]
        new IParticipant2 Append() ;
    }

    /// <summary>
    /// Interface IParticipantRole
    /// </summary>
    [System.Runtime.InteropServices.Guid("1f8765e7-7212-4f97-9cbd-5526842de8cb")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IParticipantRole : IHL73Object, ICDAObject, ICDAElement {

        /// <summary>
        /// Gets or sets the underling item
        /// </summary>
        new object Item {
            // The getter result and the setter argument both cross as IDispatch. Only objects that
            // expose IDispatch can be stored or returned through Item.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            get ;
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            set ;
        }

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets RealmCode
        /// </summary>
        new ICSCollection RealmCode {
            get ;
        }

        /// <summary>
        /// Gets or sets TypeId
        /// </summary>
        new IInfrastructureRoottypeId TypeId {
            get ;
            set ;
        }

        /// <summary>
        /// Gets TemplateId
        /// </summary>
        new IIICollection TemplateId {
            get ;
        }

        /// <summary>
        /// Gets Id
        /// </summary>
        new IIICollection Id {
            get ;
        }

        /// <summary>
        /// Gets or sets Code
        /// </summary>
        new ICE Code {
            // Code here is an ICE, while IParentDocument exposes Code as an ICD.
            get ;
            set ;
        }

        /// <summary>
        /// Gets Addr
        /// </summary>
        new IADCollection Addr {
            // Addr and Telecom have getters only. Entries are added through the returned
            // collections.
            get ;
        }

        /// <summary>
        /// Gets Telecom
        /// </summary>
        new ITELCollection Telecom {
            get ;
        }

        /// <summary>
        /// Gets or sets AsDevice
        /// </summary>
        new IDevice AsDevice {
            // AsDevice and AsPlayingEntity each have a getter and a setter alongside Item. Both
            // are declared again here for the same COM reason as the other inherited members.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets AsPlayingEntity
        /// </summary>
        new IPlayingEntity AsPlayingEntity {
            // AsPlayingEntity is typed IPlayingEntity and can be replaced through this setter.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets ScopingEntity
        /// </summary>
        new IEntity ScopingEntity {
            // ScopingEntity is typed IEntity and can be replaced through this setter.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            // NullFlavor and ClassCode are strings here, with no Specified flag, unlike ClassCode
            // on IParentDocument.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets ClassCode
        /// </summary>
        new string ClassCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IParticipantRoleCollection
    /// </summary>
    [System.Runtime.InteropServices.Guid("f5c7e55f-14d1-4ead-ad54-988016dc8675")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IParticipantRoleCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IParticipantRole> {

        /// <summary>
        /// Gets index item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        new IParticipantRole this[int index] {
            // DispId 0 makes this indexer the default member, as on the other collections here.
            [System.Runtime.InteropServices.DispId(0)]
            get ;
        }

        /// <summary>
        /// Gets count
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        new int Count {
            [System.Runtime.InteropServices.DispId(1)]
            get ;
        }

        /// <summary>
        /// Delete item with index id
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        new bool Delete(object index) ;

        /// <summary>
        /// Add item to collection
        /// </summary>
        /// <param name="value">Value to add</param>
        [System.Runtime.InteropServices.DispId(3)]
        new void Add(IParticipantRole value) ;

        /// <summary>
        /// Clear the collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        new void Clear() ;

        /// <summary>
        /// Find value in the collection.
        /// </summary>
        /// <param name="value">value to look for</param>
        /// <returns>true if the value is in the collection else false</returns>
        [System.Runtime.InteropServices.DispId(6)]
        new bool Contains(IParticipantRole value) ;

        /// <summary>
        /// Find item in the collection.  Return index
        /// </summary>
        /// <param name="item">item to find</param>
        /// <returns>The first index of value in the collection else -1</returns>
        [System.Runtime.InteropServices.DispId(7)]
        new int IndexOf(IParticipantRole item) ;

        /// <summary>
        /// Swap item in the collection - switch position of two items in collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        new void Exchange(IParticipantRole item1, IParticipantRole item2) ;

        /// <summary>
        /// Returns an enumerator that iterates through a collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator() ;

        /// <summary>
        /// Extend and return new item
        /// </summary>
        /// <returns>New item</returns>
        [System.Runtime.InteropServices.DispId(4)]
        new IParticipantRole Append() ;
    }

    /// <summary>
    /// Interface IPatient
    /// </summary>
    [System.Runtime.InteropServices.Guid("e726c47a-4c2a-4b61-82ac-05e88f65e7fa")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPatient : IHL73Object, ICDAObject, ICDAElement {

        /// <summary>
        /// Gets XML
        /// </summary>
        [System.Runtime.InteropServices.DispId(1001)]
        [System.ComponentModel.Browsable(false)]
        new string Xml {
            [System.Runtime.InteropServices.DispId(1001)]
            get ;
        }

        /// <summary>
        /// Gets or sets the lazy.
        /// </summary>
        /// <value> The lazy. </value>
        [System.Runtime.InteropServices.DispId(1002)]
        [System.ComponentModel.Browsable(false)]
        new bool Lazy {
            [System.Runtime.InteropServices.DispId(1002)]
            get ;
            [System.Runtime.InteropServices.DispId(1002)]
            set ;
        }

        /// <summary>
        /// Gets ChildObjects
        /// </summary>
        [System.Runtime.InteropServices.DispId(2000)]
        [System.ComponentModel.Browsable(false)]
        new IHL73ObjectCollection ChildObjects {
            [System.Runtime.InteropServices.DispId(2000)]
            get ;
        }

        /// <summary>
        /// Gets RealmCode
        /// </summary>
        new ICSCollection RealmCode {
            get ;
        }

        /// <summary>
        /// Gets or sets TypeId
        /// </summary>
        new IInfrastructureRoottypeId TypeId {
            get ;
            set ;
        }

        /// <summary>
        /// Gets TemplateId
        /// </summary>
        new IIICollection TemplateId {
            get ;
        }

        /// <summary>
        /// Gets or sets Id
        /// </summary>
        new III Id {
            // Id on IPatient is a single III with a setter. IParentDocument and IParticipantRole
            // expose Id as a read-only IIICollection instead.
            get ;
            set ;
        }

        /// <summary>
        /// Gets Name
        /// </summary>
        new IPNCollection Name {
            // Name, like Guardian and LanguageCommunication, has a getter only. Names are added
            // through the collection's Add or Append rather than by replacing it.
            get ;
        }

        /// <summary>
        /// Gets or sets AdministrativeGenderCode
        /// </summary>
        new ICE AdministrativeGenderCode {
            // AdministrativeGenderCode and the other coded fields below are typed ICE and can each
            // be replaced through their setters.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets BirthTime
        /// </summary>
        new ITS BirthTime {
            // BirthTime is typed ITS, the base time interface, not IPPD_TS.
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets MaritalStatusCode
        /// </summary>
        new ICE MaritalStatusCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets ReligiousAffiliationCode
        /// </summary>
        new ICE ReligiousAffiliationCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets RaceCode
        /// </summary>
        new ICE RaceCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets EthnicGroupCode
        /// </summary>
        new ICE EthnicGroupCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets Guardian
        /// </summary>
        /// <value> The guardian. </value>
        new IGuardianCollection Guardian {
            // Guardian has a getter only. Guardians are added through the collection.
            get ;
        }

        /// <summary>
        /// Gets or sets Birthplace
        /// </summary>
        new IBirthplace Birthplace {
            // Birthplace is a single settable IBirthplace, unlike Guardian, which is a read-only
            // collection.
            get ;
            set ;
        }

        /// <summary>
        /// Gets LanguageCommunication
        /// </summary>
        new ILanguageCommunicationCollection LanguageCommunication {
            // LanguageCommunication has a getter only. Entries are added through the collection.
            get ;
        }

        /// <summary>
        /// Gets or sets the null flavor.
        /// </summary>
        /// <value> The null flavor. </value>
        new string NullFlavor {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets ClassCode
        /// </summary>
        new string ClassCode {
            get ;
            set ;
        }

        /// <summary>
        /// Gets or sets DeterminerCode
        /// </summary>
        new string DeterminerCode {
            // DeterminerCode is a plain string, so no enum restricts the values a caller may set.
            get ;
            set ;
        }

        /// <summary>
        /// Gets whether object refers to same object
        /// </summary>
        /// <param name="obj">Objecto to compare with</param>
        /// <returns>True if objects are equal</returns>
        [System.Runtime.InteropServices.DispId(1000)]
        new bool Equals([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object obj) ;
    }

    /// <summary>
    /// Interface IPatientCollection
    /// </summary>
    [System.Runtime.InteropServices.Guid("caa372d3-766a-4d49-9d7a-374e6feab9dd")]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface IPatientCollection : ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPatient> {

        /// <summary>
        /// Gets index item.
        /// </summary>
        [System.Runtime.InteropServices.DispId(0)]
        new IPatient this[int index] {
            // DispId 0 makes this indexer the default member, as on the other collections here.
            [System.Runtime.InteropServices.DispId(0)]
            get ;
        }

        /// <summary>
        /// Gets count
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        new int Count {
            [System.Runtime.InteropServices.DispId(1)]
            get ;
        }

        /// <summary>
        /// Delete item with index id
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        new bool Delete(object index) ;

        /// <summary>
        /// Add item to collection
        /// </summary>
        /// <param name="value">Value to add</param>
        [System.Runtime.InteropServices.DispId(3)]
        new void Add(IPatient value) ;

        /// <summary>
        /// Clear the collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        new void Clear() ;

        /// <summary>
        /// Find value in the collection.
        /// </summary>
        /// <param name="value">value to look for</param>
        /// <returns>true if the value is in the collection else false</returns>
        [System.Runtime.InteropServices.DispId(6)]
        new bool Contains(IPatient value) ;

        /// <summary>
        /// Find item in the collection.  Return index
        /// </summary>
        /// <param name="item">item to find</param>
        /// <returns>The first index of value in the collection else -1</returns>
        [System.Runtime.InteropServices.DispId(7)]
        new int IndexOf(IPatient item) ;

        /// <summary>
        /// Swap item in the collection - switch position of two items in collection  
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        new void Exchange(IPatient item1, IPatient item2) ;

        /// <summary>
        /// Returns an enumerator that iterates through a collection.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator() ;

        /// <summary>
        /// Extend and return new item
        /// </summary>
        /// <returns>New item</returns>
        [System.Runtime.InteropServices.DispId(4)]
        new IPatient Append() ;
    }
}
