namespace HL7SDK.Cda
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;

    /// <summary>
    ///  A graphical element of a direction in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("39b161f2-92fa-3029-8685-07cca30c63d0")]
    [ComVisible(true)]
    public interface Iadxpdirection 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iadxpdirection Init(string value);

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
    ///  A graphical element of a houseNumber in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("568cdb8e-b47e-34c1-bd45-dcc22bc02ba6")]
    [ComVisible(true)]
    public interface IadxphouseNumber 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxphouseNumber Init(string value);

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
    ///  A graphical element of a houseNumberNumeric in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("2657d09e-1b24-3720-ac37-a799ad26752d")]
    [ComVisible(true)]
    public interface IadxphouseNumberNumeric 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxphouseNumberNumeric Init(string value);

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
    ///  A graphical element of a postBox in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("cd1e1cd9-4a25-33f5-8ddb-a9aa42da65c7")]
    [ComVisible(true)]
    public interface IadxppostBox 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxppostBox Init(string value);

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
    ///  A graphical element of a postalCode in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("b2f3a785-087a-3609-8363-8fd5a18f45b1")]
    [ComVisible(true)]
    public interface IadxppostalCode 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxppostalCode Init(string value);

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
    ///  A graphical element of a precinct in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("751bf9b4-4138-3115-857c-2cdf7df9c2bc")]
    [ComVisible(true)]
    public interface Iadxpprecinct 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iadxpprecinct Init(string value);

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
    ///  A graphical element of a state in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("7aa2c132-c451-34a6-ade7-23ca08cae90f")]
    [ComVisible(true)]
    public interface Iadxpstate 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iadxpstate Init(string value);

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
    ///  A graphical element of a streetAddressLine in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("09455671-48ed-3783-802b-1c75494d55a6")]
    [ComVisible(true)]
    public interface IadxpstreetAddressLine 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpstreetAddressLine Init(string value);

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
    ///  A graphical element of a streetName in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("7267c989-7dde-3179-82bf-af9759cbed0d")]
    [ComVisible(true)]
    public interface IadxpstreetName 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpstreetName Init(string value);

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
    ///  A graphical element of a streetNameBase in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("d4d35557-0f11-305b-84f7-6a9984214cb6")]
    [ComVisible(true)]
    public interface IadxpstreetNameBase 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpstreetNameBase Init(string value);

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
    ///  A graphical element of a streetNameType in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("a920aa4d-a524-365d-b549-bd3e9157c5f9")]
    [ComVisible(true)]
    public interface IadxpstreetNameType 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpstreetNameType Init(string value);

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
    ///  A graphical element of a unitID in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("30cdb2e3-1d13-39bb-a0b4-f4e7fb778a34")]
    [ComVisible(true)]
    public interface IadxpunitID 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpunitID Init(string value);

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
    ///  A graphical element of a unitType in a postal address
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("de42ff44-09d4-31e8-9ed7-6ffa4d3cfee9")]
    [ComVisible(true)]
    public interface IadxpunitType 
        : IHL73Object, ICDAObject, IADXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        IadxpunitType Init(string value);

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
    ///  A delimiter part of an entity name
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("3fa1b16a-4733-3008-ac62-78a686ee085c")]
    [ComVisible(true)]
    public interface Iendelimiter 
        : IHL73Object, ICDAObject, IENXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iendelimiter Init(string value);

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
        /// From this type on, each name part offers Init(string), which returns the same
        /// instance so a part can be built and added in one expression.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        string Qualifier { get; set; }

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
    ///  A family part of an entity name
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("bee74b70-33ba-3113-8c01-494a70fb5675")]
    [ComVisible(true)]
    public interface Ienfamily 
        : IHL73Object, ICDAObject, IENXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Ienfamily Init(string value);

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
        /// From this type on, each name part offers Init(string), which returns the same
        /// instance so a part can be built and added in one expression.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        string Qualifier { get; set; }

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
    ///  A given part of an entity name
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("4d795cb2-e59c-3e2e-a88a-d285bd88cb4d")]
    [ComVisible(true)]
    public interface Iengiven 
        : IHL73Object, ICDAObject, IENXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iengiven Init(string value);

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
        /// From this type on, each name part offers Init(string), which returns the same
        /// instance so a part can be built and added in one expression.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        string Qualifier { get; set; }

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
    ///  A prefix part of an entity name
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("419de87c-53cc-35a3-a1a8-7e8d96065e20")]
    [ComVisible(true)]
    public interface Ienprefix 
        : IHL73Object, ICDAObject, IENXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Ienprefix Init(string value);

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
        /// From this type on, each name part offers Init(string), which returns the same
        /// instance so a part can be built and added in one expression.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        string Qualifier { get; set; }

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
    ///  A suffix part of an entity name
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    [Guid("e1083889-bc2e-3560-a99a-223c345399ee")]
    [ComVisible(true)]
    public interface Iensuffix 
        : IHL73Object, ICDAObject, IENXP, IST, IED, IBIN, IANY, IDataTypeElement
    {

        /// <summary>
        ///  initialize the string text
        /// </summary>
        Iensuffix Init(string value);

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
        /// From this type on, each name part offers Init(string), which returns the same
        /// instance so a part can be built and added in one expression.
        /// </summary>
        [Browsable(false)]
        [DispId(2000)]
        new IHL73ObjectCollection ChildObjects { get; }

        string PartType { get; set; }

        string Qualifier { get; set; }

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


}
