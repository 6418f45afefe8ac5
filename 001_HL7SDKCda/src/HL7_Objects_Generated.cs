#pragma warning disable 0169
namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Xml;
    using System.Runtime.InteropServices;

    #region Interfaces

    /// <summary>
    ///  A family of specialized data types that correspond to text string data types. EN. contains the common attributes for end-user designated names and has specializations for various types of names.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("ce67534f-36b9-4ca4-92c8-e1424fd673ce")]
    [ComVisible(true)]
    public interface ITN
        : IHL73Object, ICDAObject, IEN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        /// <summary>
        /// ChildObjects is re-declared with new because COM interop exports only the members
        /// declared on an interface itself, not those of its bases. Without it, COM callers holding
        /// ITN would not see the collection. DispId 2000 keeps it apart from the 1000 range used by
        /// Equals, Xml and Lazy.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// From here on, members carry no DispId, so the type library numbers them by declaration
        /// order. Inserting, removing or reordering them shifts their ids and vtable slots under
        /// COM clients that are already compiled. Items is get-only, so callers change name parts
        /// in the returned collection rather than replacing it.
        /// </summary>
        IENXPCollection Items { get; }

        IIVL_TS ValidTime { get; set; }

        string Text { get; set; }

        string Use { get; set; }

        /// <summary>
        /// In HL7, a null flavor says why a value is absent, so a name that carries one is not
        /// expected to have meaningful parts.
        /// </summary>
        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  Quantity expressed in form of a time stamp.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("5f289117-c660-4eaf-aefe-5fcfa8c420e4")]
    [ComVisible(true)]
    public interface ITS 
        : IHL73Object, ICDAObject, IQTY, IANY, IDataTypeElement
    {

        /// <summary>
        ///  Setting or retrieving the value as a .NET DateTime object
        /// </summary>
        DateTime AsDateTime { get; set; }

        /// <summary>
        /// A DateTime cannot be null, so this flag tells whether AsDateTime holds a real value. It
        /// has no setter here, so callers cannot clear it through this interface.
        /// </summary>
        bool DateTimeSpecified { get; }

        /// <summary>
        ///  Initializing from a DateTime object
        /// </summary>
        /// <param name="value">The DateTime to use</param>
        /// <returns>Current instance</returns>
        ITS Init(DateTime value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        /// <summary>
        /// This is re-declared for the same COM reason as in ITN; Xml, Lazy and Equals are repeated
        /// on every interface for that reason too.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// HL7 time stamps are written as YYYYMMDDHHMMSS with an optional fraction and zone, cut at
        /// the known precision. For example, a YYYYMM form carries only year and month.
        /// </summary>
        string Value { get; set; }

        /// <summary>
        /// Setting a null flavor marks the time stamp as absent and says why, in place of a Value.
        /// </summary>
        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    /// Web address data type. The Guid is the interface IID, so changing it breaks every client
    /// registered against it, as on every interface here.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("8748fc0c-2d9d-46c2-beb7-5d93382cf612")]
    [ComVisible(true)]
    public interface IURL 
        : IHL73Object, ICDAObject, IANY, IDataTypeElement
    {

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// An HL7 URL keeps its scheme in the value, as in a tel: or http: address.
        /// </summary>
        string Value { get; set; }

        /// <summary>
        /// A null flavor here stands in for a missing address.
        /// </summary>
        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A time stamp with an associated probability.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("c11655d4-ae7d-4f34-b763-0ce7703073a3")]
    [ComVisible(true)]
    public interface IUVP_TS
        : IHL73Object, ICDAObject, ITS, IQTY, IANY, IDataTypeElement
    {

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        /// <summary>
        /// COM does not see base members. AsDateTime, DateTimeSpecified and Init are not
        /// re-declared here, so a COM client holding IUVP_TS must query for ITS to reach them.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// HL7 defines this probability as a number from 0 to 1. A double cannot be null, so
        /// whether it is present is carried by ProbabilitySpecified.
        /// </summary>
        double Probability { get; set; }

        /// <summary>
        /// Unlike DateTimeSpecified on ITS, this flag is settable, so a caller can mark Probability
        /// absent without changing its number.
        /// </summary>
        bool ProbabilitySpecified { get; set; }

        /// <summary>
        /// Value and NullFlavor are re-declared with new so COM clients holding IUVP_TS reach them
        /// directly.
        /// </summary>
        new string Value { get; set; }

        new string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    /// Utility methods for generation and processing of HL7 V3 Objects and variables
    /// </summary>
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("DCA3D417-49CB-4D97-97B1-B4F8C75C4B97")]
    public interface IUtil
    {
        /// <summary>
        /// Default parameter values are compiled into calling .NET code and written into the type
        /// library as the optional default. A changed default therefore reaches callers only after
        /// they are rebuilt or re-imported.
        /// </summary>
        string CreateGuid(string format = "D");
        /// <summary>
        /// IUtil has no DispIds, so ids and vtable slots follow declaration order. New members
        /// belong after this one so existing clients keep working.
        /// </summary>
        IStrucDocText ParseNarrative(string html);
    }

    /// <summary>
    ///  Additional locator. String.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("f4b9335a-3e2f-452a-bfd9-69bae57a921f")]
    [ComVisible(true)]
    public interface IadxpadditionalLocator 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        /// <summary>
        /// Every address part repeats this whole member block, because COM exposes only what each
        /// interface itself declares.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// PartType is the address part code, kept as a plain string.
        /// </summary>
        string PartType { get; set; }

        /// <summary>
        /// Reference, Thumbnail, MediaType, Language, compression, integrity check and
        /// representation come through IST from IED and IBIN. HL7 restricts ST to plain text
        /// without reference, thumbnail, compression or integrity check, so a string part normally
        /// leaves these unset.
        /// </summary>
        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        /// <summary>
        /// Language holds a language tag such as en-US.
        /// </summary>
        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        /// <summary>
        /// Compression is an enum and cannot be null, so this flag tells whether it is set.
        /// IntegrityCheckAlgorithm and Representation have no such flag.
        /// </summary>
        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Text carries the part value. This type has no Init, so callers set Text directly.
        /// </summary>
        string Text { get; set; }

        /// <summary>
        /// A null flavor marks this part as absent and says why.
        /// </summary>
        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  Building Number Suffix. String.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("d7ef17cd-3560-41ef-a8eb-50f0ada09d0b")]
    [ComVisible(true)]
    public interface IadxpbuildingNumberSuffix 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// The part code is a plain string, as on every address part.
        /// </summary>
        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// There is no Init on this type either, so the value goes straight into Text.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  Care of. String. Semantics: A designated 3rd party assuming responsibility for physical delivery when the addressee is not the primary occupant of the delivery/mailing address; e.g., nursing home, hotel, corporate mail/dispatch center, a person or organization holding mail for pickup.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("ee2a3bdf-ddb8-4f50-a0ab-0715c2e80bc9")]
    [ComVisible(true)]
    public interface IadxpcareOf 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Text names the party holding the mail, and it has no Init, so it is set directly.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  Census tract. String.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("6829e294-30c5-4c57-a1bf-e1b4bea22e9e")]
    [ComVisible(true)]
    public interface IadxpcensusTract 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Text holds the census tract; there is no Init, so set it directly.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A graphical element of a City in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("b7130c34-6e23-4788-9b41-133392d7cb4c")]
    [ComVisible(true)]
    public interface Iadxpcity 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iadxpcity Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        /// <summary>
        /// From this type on, each address part offers Init(string), which returns the same
        /// instance so a part can be built and added in one expression.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Init fills this text; setting Text afterwards replaces what Init stored.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A graphical element of a Country in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("7b05b31c-2311-4cab-aeb7-171a2e3b9096")]
    [ComVisible(true)]
    public interface Iadxpcountry 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iadxpcountry Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Init sets this text and returns the same object for chaining.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A graphical element of a County in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("e4b3edaa-029e-40ae-8737-4f063322c790")]
    [ComVisible(true)]
    public interface Iadxpcounty 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iadxpcounty Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Init sets this text and returns the same object for chaining.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A mailing-label separator (such as 'attn: ')
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("16109361-7dee-4b8d-9fbc-dd654e64b6c8")]
    [ComVisible(true)]
    public interface Iadxpdelimiter 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iadxpdelimiter Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// A delimiter is literal label text, so Text is kept exactly as given, including trailing
        /// spaces as in the separator example above.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  delivery address line. String.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("37f2b975-f357-46e5-9c27-27fc58e8448f")]
    [ComVisible(true)]
    public interface IadxpdeliveryAddressLine 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpdeliveryAddressLine Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Init sets this line and returns the same object, so several lines can be added in order.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A graphical element of an Installation Area in a delivery address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("ced9de7c-e325-4b5b-b7e9-3b0f98db4566")]
    [ComVisible(true)]
    public interface IadxpdeliveryInstallationArea 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpdeliveryInstallationArea Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Init sets this text and returns the same object for chaining.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A graphical element of an Installation Qualifier in a delivery address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("16600b69-e5ee-4d96-8629-36c0c8b2f10b")]
    [ComVisible(true)]
    public interface IadxpdeliveryInstallationQualifier 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpdeliveryInstallationQualifier Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Init sets this text and returns the same object for chaining.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A graphical element of an Installation Type in a delivery address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("e5c36565-2250-4163-b608-46a6c3166606")]
    [ComVisible(true)]
    public interface IadxpdeliveryInstallationType 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpdeliveryInstallationType Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Init sets this text and returns the same object for chaining.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A graphical element of a Mode of Delivery in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("a5f3d82f-6dc1-427d-bcce-52102a7390e7")]
    [ComVisible(true)]
    public interface IadxpdeliveryMode 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpdeliveryMode Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Init sets this text and returns the same object for chaining.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }

    /// <summary>
    ///  A graphical element of a Mode Identifier in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("5446711e-8f55-47e7-aec8-3b89847e9226")]
    [ComVisible(true)]
    public interface IadxpdeliveryModeIdentifier 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpdeliveryModeIdentifier Init(string value);

        /// <summary>
        ///  The string value of the cda element in a valid xml format
        /// </summary>
        [Browsable(false)]
        [DispId(1001)]
        new string Xml { get; }

        /// <summary>
        ///  Determines if the object has been loaded from the contained reader
        /// </summary>
        [Browsable(false)]
        [DispId(1002)]
        new bool Lazy { get; set; }

        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        ITEL Reference { get; set; }

        Ithumbnail Thumbnail { get; set; }

        string MediaType { get; set; }

        string Language { get; set; }

        CompressionAlgorithm Compression { get; set; }

        bool CompressionSpecified { get; set; }

        IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get; set; }

        BinaryDataEncoding Representation { get; set; }

        /// <summary>
        /// Init sets this text and returns the same object for chaining.
        /// </summary>
        string Text { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// Test for equality of XML data
        /// </summary>
        /// <param name="obj">Object to compare against</param>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }
    #endregion
}
#pragma warning restore 0169
