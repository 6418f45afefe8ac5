/*
 * Declares the COM-visible dual interfaces that expose parts of the CDA object model to
 * early-bound and late-bound clients: the narrative table pieces (cells, header cells, rows, head
 * and foot groups), the narrative text block, the structured body, and clinical entries such as
 * subject, subject person, substance administration, supply and telecom address. Each element
 * interface repeats one dispatch layout for its shared XML, lazy-loading, equality and
 * child-object members under fixed DispIds, followed by its own properties. Each collection
 * interface has the same shape for indexing, editing and enumerating. Elements nest through these
 * collections; for example, a head group reaches its rows through IStrucDocTrCollection, and each
 * row reaches its content through Items.
 */
namespace HL7SDK.Cda
{
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Runtime.InteropServices;

    // These suppressions only silence StyleCop analysis for the interface declared below. The
    // #region line between them does not break the attribute-to-declaration binding, and nothing
    // here changes runtime or COM behaviour.
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.MaintainabilityRules", "SA1402:FileMayOnlyContainASingleClass", Justification = "It's what we do!")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1302:InterfaceNamesMustBeginWithI", Justification = "Generated code")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1507:CodeMustNotContainMultipleBlankLinesAtOnce", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1513:ClosingCurlyBracketMustBeFollowedByBlankLine", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1310:FieldNamesMustNotUseUnderscore", Justification = "CodeSmith generation")]
    
#region StrucDoc:Td
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.Guid("5fa4347c-0847-4c08-9687-ac71d0989712")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocTd : IHL73Object, ICDAObject, IStrucDocElement
    {
        /// <summary>
        /// The new modifier hides the base interface member of the same name so that this interface
        /// can pin it to DispId 1001. Late-bound callers that resolve Xml by number depend on that
        /// number staying the same across every element interface in this file.
        /// </summary>
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }
        
        /// <summary>
        /// DispId 1002 is the Lazy flag in every element interface here. Browsable(false) only
        /// hides it from designers and property grids; COM callers can still read and set it.
        /// </summary>
        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set; }    

        /// <summary>
        /// Marshals the argument as an IDispatch pointer, so a COM caller passes any automation
        /// object rather than a typed interface. DispId 1000 is kept the same across all element
        /// interfaces.
        /// </summary>
        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        /// <summary>
        /// DispId 0 makes ToString the default member. A late-bound client that uses the object
        /// where a value is expected, such as printing it, gets this string.
        /// </summary>
        [DispId(0)]
        string ToString();

        /// <summary>
        /// DispId 2000 is used for ChildObjects on every element interface here. It returns the
        /// untyped child list, in contrast with the typed Items or Tr collections further down.
        /// </summary>
        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// Members below carry no DispId, so the interop layer assigns their dispatch numbers.
        /// Late-bound clients should reach them by name.
        /// </summary>
        string XmlId { get; set; }

        string Language { get; set; }

        string StyleCode { get; set; }

        string Abbr { get; set; }

        string Axis { get; set; }

        string Headers { get; set; }

        /// <summary>
        /// Scope is an enum and cannot be null, so the companion ScopeSpecified flag is how this
        /// interface can tell an absent attribute apart from the enum's default value. Align and
        /// Valign follow the same pattern.
        /// </summary>
        StrucDocTdScope Scope { get; set; }

        bool ScopeSpecified { get; set; }

        /// <summary>
        /// Rowspan and Colspan are strings, not integers, so this interface puts no numeric range
        /// on them.
        /// </summary>
        string Rowspan { get; set; }

        string Colspan { get; set; }

        StrucDocTdAlign Align { get; set; }

        bool AlignSpecified { get; set; }

        /// <summary>
        /// Char and Charoff are plain strings and have no Specified companion; a null or empty
        /// string is the only way they can express absence.
        /// </summary>
        string Char { get; set; }

        string Charoff { get; set; }

        StrucDocTdValign Valign { get; set; }

        bool ValignSpecified { get; set; }

        /// <summary>
        /// A cell's mixed content is read through this typed element collection. It has only a
        /// getter, so callers change its contents through the collection's own methods and never
        /// replace it.
        /// </summary>
        IStrucDocElementCollection Items { get; }

    }
    #endregion
    
    // These StyleCop suppressions apply to IStrucDocText below and affect analysis only.
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.MaintainabilityRules", "SA1402:FileMayOnlyContainASingleClass", Justification = "It's what we do!")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1302:InterfaceNamesMustBeginWithI", Justification = "Generated code")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1507:CodeMustNotContainMultipleBlankLinesAtOnce", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1513:ClosingCurlyBracketMustBeFollowedByBlankLine", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1310:FieldNamesMustNotUseUnderscore", Justification = "CodeSmith generation")]
    
#region StrucDoc:Text
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.Guid("d56da0ca-0dc2-4502-8fd6-9ab2047210f6")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocText : IHL73Object, ICDAObject, IStrucDocElement
    {
        /// <summary>
        /// Shares the Xml, Lazy, Equals, ToString and ChildObjects dispatch numbers with the table
        /// interfaces, so one late-bound routine can drive any of them.
        /// </summary>
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }
        
        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set; }    

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(0)]
        string ToString();

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        string XmlId { get; set; }

        string Language { get; set; }

        string StyleCode { get; set; }

        /// <summary>
        /// MediaType is the only member that sets this interface apart from the other narrative
        /// element interfaces, apart from its GUID. It is a free string and is not checked against
        /// a list here.
        /// </summary>
        string MediaType { get; set; }

        /// <summary>
        /// Holds the narrative content of the text block; the get-only pattern is the same as
        /// IStrucDocTd.Items.
        /// </summary>
        IStrucDocElementCollection Items { get; }

    }
    #endregion
    
    // These suppressions cover IStrucDocTfoot below.
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.MaintainabilityRules", "SA1402:FileMayOnlyContainASingleClass", Justification = "It's what we do!")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1302:InterfaceNamesMustBeginWithI", Justification = "Generated code")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1507:CodeMustNotContainMultipleBlankLinesAtOnce", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1513:ClosingCurlyBracketMustBeFollowedByBlankLine", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1310:FieldNamesMustNotUseUnderscore", Justification = "CodeSmith generation")]
    
#region StrucDoc:Tfoot
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.Guid("b4d32505-2dd8-44a4-9fcd-547cd3a8dd54")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocTfoot : IHL73Object, ICDAObject, IStrucDocElement
    {
        /// <summary>
        /// The new modifier again pins Xml to DispId 1001 on this interface's own dispatch table.
        /// </summary>
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }
        
        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set; }    

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(0)]
        string ToString();

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        string XmlId { get; set; }

        string Language { get; set; }

        string StyleCode { get; set; }

        /// <summary>
        /// StrucDocTfootAlign is its own enum type, separate from the Td, Th, Thead and Tr align
        /// enums. Values cannot be assigned across those types without a conversion.
        /// </summary>
        StrucDocTfootAlign Align { get; set; }

        bool AlignSpecified { get; set; }

        string Char { get; set; }

        string Charoff { get; set; }

        StrucDocTfootValign Valign { get; set; }

        bool ValignSpecified { get; set; }

        /// <summary>
        /// A foot group holds rows through a typed row collection, not through a general Items
        /// collection. Its cells are therefore reached through each row's Items.
        /// </summary>
        IStrucDocTrCollection Tr { get; }
    }
    #endregion
    
    // These suppressions cover IStrucDocTh below.
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.MaintainabilityRules", "SA1402:FileMayOnlyContainASingleClass", Justification = "It's what we do!")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1302:InterfaceNamesMustBeginWithI", Justification = "Generated code")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1507:CodeMustNotContainMultipleBlankLinesAtOnce", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1513:ClosingCurlyBracketMustBeFollowedByBlankLine", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1310:FieldNamesMustNotUseUnderscore", Justification = "CodeSmith generation")]
    
#region StrucDoc:Th
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.Guid("fbe0566c-904a-4a63-b262-ea8a36b5a5ad")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocTh : IHL73Object, ICDAObject, IStrucDocElement
    {
        /// <summary>
        /// IStrucDocTh has the same members in the same order as IStrucDocTd. It differs in its
        /// GUID and in its three enum types, so code that handles both must treat them as separate
        /// interfaces.
        /// </summary>
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }
        
        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set; }    

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(0)]
        string ToString();

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        string XmlId { get; set; }

        string Language { get; set; }

        string StyleCode { get; set; }

        string Abbr { get; set; }

        string Axis { get; set; }

        string Headers { get; set; }

        /// <summary>
        /// StrucDocThScope is separate from StrucDocTdScope. ScopeSpecified plays the same presence
        /// role as on a data cell.
        /// </summary>
        StrucDocThScope Scope { get; set; }

        bool ScopeSpecified { get; set; }

        string Rowspan { get; set; }

        string Colspan { get; set; }

        StrucDocThAlign Align { get; set; }

        bool AlignSpecified { get; set; }

        string Char { get; set; }

        string Charoff { get; set; }

        StrucDocThValign Valign { get; set; }

        bool ValignSpecified { get; set; }

        /// <summary>
        /// Header-cell content, exposed get-only like the data cell's Items.
        /// </summary>
        IStrucDocElementCollection Items { get; }

    }
    #endregion
    
    // These suppressions cover IStrucDocThead below.
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.MaintainabilityRules", "SA1402:FileMayOnlyContainASingleClass", Justification = "It's what we do!")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1302:InterfaceNamesMustBeginWithI", Justification = "Generated code")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1507:CodeMustNotContainMultipleBlankLinesAtOnce", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1513:ClosingCurlyBracketMustBeFollowedByBlankLine", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1310:FieldNamesMustNotUseUnderscore", Justification = "CodeSmith generation")]
    
#region StrucDoc:Thead
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.Guid("65be5fa8-4490-47bf-8794-9b6ed2454ae4")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocThead : IHL73Object, ICDAObject, IStrucDocElement
    {
        /// <summary>
        /// The head group keeps the shared DispId layout and is otherwise the same as
        /// IStrucDocTfoot, apart from its own GUID and enum types.
        /// </summary>
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }
        
        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set; }    

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(0)]
        string ToString();

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        string XmlId { get; set; }

        string Language { get; set; }

        string StyleCode { get; set; }

        StrucDocTheadAlign Align { get; set; }

        bool AlignSpecified { get; set; }

        string Char { get; set; }

        string Charoff { get; set; }

        StrucDocTheadValign Valign { get; set; }

        bool ValignSpecified { get; set; }

        /// <summary>
        /// Rows of the head group. The same IStrucDocTrCollection type is used by the foot group,
        /// so row-handling code can serve both.
        /// </summary>
        IStrucDocTrCollection Tr { get; }
    }
    #endregion
    
    // These suppressions cover IStrucDocTr below.
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.MaintainabilityRules", "SA1402:FileMayOnlyContainASingleClass", Justification = "It's what we do!")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1302:InterfaceNamesMustBeginWithI", Justification = "Generated code")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1507:CodeMustNotContainMultipleBlankLinesAtOnce", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1513:ClosingCurlyBracketMustBeFollowedByBlankLine", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1310:FieldNamesMustNotUseUnderscore", Justification = "CodeSmith generation")]
    
#region StrucDoc:Tr
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.Guid("38a9b32e-d5f7-46e6-9c94-434d5aed8006")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocTr : IHL73Object, ICDAObject, IStrucDocElement
    {
        /// <summary>
        /// The row interface shares the common Xml and Lazy dispatch numbers with the cell
        /// interfaces.
        /// </summary>
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }
        
        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set; }    

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(0)]
        string ToString();

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        string XmlId { get; set; }

        string Language { get; set; }

        string StyleCode { get; set; }

        /// <summary>
        /// Align and Valign on a row are paired with Specified flags, just as on the cells and
        /// groups.
        /// </summary>
        StrucDocTrAlign Align { get; set; }

        bool AlignSpecified { get; set; }

        string Char { get; set; }

        string Charoff { get; set; }

        StrucDocTrValign Valign { get; set; }

        bool ValignSpecified { get; set; }

        /// <summary>
        /// A row's cells come back as general elements in Items rather than as typed Td or Th
        /// collections. Callers must test each entry's interface to tell data cells from header
        /// cells.
        /// </summary>
        IStrucDocElementCollection Items { get; }

    }
    #endregion
    
    // These suppressions cover IStrucDocTrCollection below.
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.MaintainabilityRules", "SA1402:FileMayOnlyContainASingleClass", Justification = "It's what we do!")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1302:InterfaceNamesMustBeginWithI", Justification = "Generated code")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1507:CodeMustNotContainMultipleBlankLinesAtOnce", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.LayoutRules", "SA1513:ClosingCurlyBracketMustBeFollowedByBlankLine", Justification = "Empty metadata regions")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("StyleCop.CSharp.NamingRules", "SA1310:FieldNamesMustNotUseUnderscore", Justification = "CodeSmith generation")]
    
#region StrucDoc:TrCollection
    [ComVisible(true)]
    [Guid("a2fce356-58ea-4f09-ae88-4e7e9e0c4bd5")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocTrCollection : ICDACollection, IEnumerable, IEnumerable<IStrucDocTr>
    {
        /// <summary>
        /// DispId 0 makes the indexer the collection's default member, so a late-bound client can
        /// write coll(i). The index is an int here, while Delete takes an object.
        /// </summary>
        [DispId(0)]
        IStrucDocTr this[int index] { get; }

        /// <summary>
        /// Count is the upper bound for the indexer. Valid positions run from 0 to Count - 1 if the
        /// indexer is zero-based; the base of the index is not fixed by this declaration.
        /// </summary>
        [DispId(1)]
        int Count { get; }

        /// <summary>
        /// Takes an object instead of an int and returns a bool, which the caller can read as the
        /// outcome. The key types the implementation accepts are not stated here.
        /// </summary>
        [DispId(2)]
        bool Delete(object index);

        /// <summary>
        /// Add takes a row the caller already holds, while Append below takes nothing and returns a
        /// row. The two give two routes for growing the collection.
        /// </summary>
        [DispId(3)]
        void Add(IStrucDocTr value);

        /// <summary>
        /// Returns an IStrucDocTr, so the caller gets a reference to work on after appending.
        /// </summary>
        [DispId(4)]
        IStrucDocTr Append();

        [DispId(5)]
        void Clear();

        /// <summary>
        /// Contains and IndexOf both look up a given row. Equality between interface instances is
        /// defined by the implementation, which may or may not use the Equals member above.
        /// </summary>
        [DispId(6)]
        bool Contains(IStrucDocTr value);

        [DispId(7)]
        int IndexOf(IStrucDocTr item);

        /// <summary>
        /// Takes two items rather than two positions, so both must already be reachable by the
        /// caller, typically through the indexer.
        /// </summary>
        [DispId(8)]
        void Exchange(IStrucDocTr item1, IStrucDocTr item2);

        /// <summary>
        /// DispId -4 is the standard COM enumerator number. It lets Visual Basic and scripting
        /// clients use For Each. The new modifier hides the non-generic IEnumerable member so that
        /// it can carry this DispId.
        /// </summary>
        [DispId(-4)]
        new IEnumerator GetEnumerator();
    }

    #endregion
    #region Template 20090320
    #endregion
    
    #region StructuredBody
    /// <summary>
    /// The structured body uses the ICDAElement base rather than IStrucDocElement. It has no
    /// ToString entry, unlike the narrative interfaces above.
    /// </summary>
    [ComVisible(true)]
    [Guid("d522605a-c399-4707-83cb-b31daf716a0a")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStructuredBody : IHL73Object,ICDAObject,ICDAElement
    { 
        /// <summary>
        /// The Xml, Lazy, Equals and ChildObjects DispIds match the narrative interfaces, so code
        /// that reaches these members by dispatch number works on both families.
        /// </summary>
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }

        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set;}

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        // Common Properties
        ICSCollection RealmCode { get; }

        /// <summary>
        /// TypeId can be both read and replaced, while RealmCode and TemplateId are get-only
        /// collections that callers fill through their own methods.
        /// </summary>
        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        // Interface Properties
        ICE ConfidentialityCode { get; set; }

        /// <summary>
        /// LanguageCode takes a single ICS value, not a collection, so setting it replaces any
        /// earlier value.
        /// </summary>
        ICS LanguageCode { get; set; }

        /// <summary>
        /// Components of the body are reached only through this get-only collection.
        /// </summary>
        IComponent3Collection Component { get; }


        // Common Attributes
        string NullFlavor { get; set; }

        // Interface Attributes
        string ClassCode { get; set; }

        /// <summary>
        /// ClassCode and MoodCode are plain strings here, so any value can be assigned at this
        /// level. SubstanceAdministration and Supply, below, type some of these codes as enums.
        /// </summary>
        string MoodCode { get; set; }
    }
    #endregion
    
    #region StructuredBody:IStructuredBodyCollection
    /// <summary>
    /// Same collection shape as IStrucDocTrCollection, typed for IStructuredBody, with its own
    /// GUID.
    /// </summary>
    [ComVisible(true)]
    [Guid("774f56c5-b5ce-47bb-be7e-46f33126dec0")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]    
    public interface IStructuredBodyCollection : ICDACollection, IEnumerable, IEnumerable<IStructuredBody>
    {
        /// <summary>
        /// Default-member indexer, DispId 0, as in every collection interface in this file.
        /// </summary>
        [DispId(0)]
        IStructuredBody this[int index] { get; }

        [DispId(1)]
        int Count { get; }

        /// <summary>
        /// Delete again takes an object key and returns a bool.
        /// </summary>
        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(IStructuredBody value);

        [DispId(4)]
        IStructuredBody Append();

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(IStructuredBody value);

        [DispId(7)]
        int IndexOf(IStructuredBody item);

        [DispId(8)]
        void Exchange(IStructuredBody item1, IStructuredBody item2);

        /// <summary>
        /// DispId -4 enumerator for For Each support from COM clients.
        /// </summary>
        [DispId(-4)]
        new IEnumerator GetEnumerator();
    }
    #endregion
    
    #region Template 20090320
    #endregion
    
    #region Subject
    /// <summary>
    /// Shares the common element layout. It also carries a typed participation TypeCode with a
    /// Specified flag, which the structured body does not have.
    /// </summary>
    [ComVisible(true)]
    [Guid("3fb40adb-3ff1-40b1-8880-e69af51d1822")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISubject : IHL73Object,ICDAObject,ICDAElement
    { 
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }

        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set;}

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        // Common Properties
        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        // Interface Properties
        ICE AwarenessCode { get; set; }

        /// <summary>
        /// RelatedSubject is a single settable reference. Assigning a new one replaces the old link
        /// rather than adding to a list.
        /// </summary>
        IRelatedSubject RelatedSubject { get; set; }


        // Common Attributes
        string NullFlavor { get; set; }

        /// <summary>
        /// TypeCode is an enum and cannot be null, so TypeCodeSpecified, below, is how the
        /// interface can express whether the attribute is present.
        /// </summary>
        ParticipationTargetSubject TypeCode { get; set; }

        bool TypeCodeSpecified { get; set; }

        // Interface Attributes
        string ContextControlCode { get; set; }
    }
    #endregion
    
    #region ISubjectCollection
    /// <summary>
    /// Collection of ISubject with the standard shape and dispatch numbers.
    /// </summary>
    [ComVisible(true)]
    [Guid("35394049-e68e-4585-b313-c3d340c2ec01")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]    
    public interface ISubjectCollection : ICDACollection, IEnumerable, IEnumerable<ISubject>
    {
        [DispId(0)]
        ISubject this[int index] { get; }

        [DispId(1)]
        int Count { get; }

        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(ISubject value);

        [DispId(4)]
        ISubject Append();

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(ISubject value);

        [DispId(7)]
        int IndexOf(ISubject item);

        [DispId(8)]
        void Exchange(ISubject item1, ISubject item2);

        [DispId(-4)]
        new IEnumerator GetEnumerator();
    }
    #endregion
    
    #region Template 20070228
    #endregion
    
    #region SubjectPerson
    /// <summary>
    /// The subject person adds Name, gender and birth time to the common element layout. Its
    /// DeterminerCode is a string, alongside ClassCode.
    /// </summary>
    [ComVisible(true)]
    [Guid("58c14c92-7c84-4557-831e-c35e4fef547a")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISubjectPerson : IHL73Object,ICDAObject,ICDAElement
    {
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }

        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set;}

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        // Common Properties
        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        /// <summary>
        /// Name is a get-only collection, so one person can hold several names. Callers add and
        /// remove them through the collection.
        /// </summary>
        IPNCollection Name { get; }

        // Interface Properties
        ICE AdministrativeGenderCode { get; set; }

        /// <summary>
        /// BirthTime is a single settable time value, replaced as a whole on assignment.
        /// </summary>
        ITS BirthTime { get; set; }

        
        // Common Attributes
        string NullFlavor { get; set; }

        // Interface Attributes
        string ClassCode { get; set; }

        // Attributes
        string DeterminerCode { get; set; }
    }
    #endregion
    
    #region ISubjectPersonCollection
    /// <summary>
    /// Collection of ISubjectPerson with the standard shape.
    /// </summary>
    [ComVisible(true)]
    [Guid("12ff10d0-c52d-4ab6-9547-3911af44f9c1")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]    
    public interface ISubjectPersonCollection : ICDACollection, IEnumerable, IEnumerable<ISubjectPerson>
    {
        [DispId(0)]
        ISubjectPerson this[int index] { get; }

        [DispId(1)]
        int Count { get; }

        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(ISubjectPerson value);

        [DispId(4)]
        ISubjectPerson Append();

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(ISubjectPerson value);

        [DispId(7)]
        int IndexOf(ISubjectPerson item);

        [DispId(8)]
        void Exchange(ISubjectPerson item1, ISubjectPerson item2);

        [DispId(-4)]
        new IEnumerator GetEnumerator();
    }
    #endregion
    
    #region Template 20070130
    #endregion
    
    #region SubstanceAdministration
    /// <summary>
    /// The substance administration entry has the largest member set in this file. It combines
    /// single-valued coded fields, ranges and ratios with many get-only collections of participants
    /// and relationships.
    /// </summary>
    [ComVisible(true)]
    [Guid("1693bfdc-917b-4c35-9881-a543020e40e4")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISubstanceAdministration : IHL73Object,ICDAObject,ICDAElement
    {
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }

        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set;}

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        // Common Properties
        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        // Interface Properties
        IIICollection Id { get; }

        ICD Code { get; set; }

        IED Text { get; set; }

        ICS StatusCode { get; set; }

        /// <summary>
        /// EffectiveTime is a collection of time values rather than one interval, so several timing
        /// expressions can sit on one entry.
        /// </summary>
        ISXCM_TSCollection EffectiveTime { get; }

        ICE PriorityCode { get; set; }

        /// <summary>
        /// RepeatNumber, DoseQuantity and RateQuantity are interval types rather than single
        /// numbers, so one value can express a range.
        /// </summary>
        IIVL_INT RepeatNumber { get; set; }

        ICE RouteCode { get; set; }

        ICDCollection ApproachSiteCode { get; }

        IIVL_PQ DoseQuantity { get; set; }

        IIVL_PQ RateQuantity { get; set; }

        /// <summary>
        /// MaxDoseQuantity is a ratio of two physical quantities, held as one settable object.
        /// </summary>
        IRTO_PQ_PQ MaxDoseQuantity { get; set; }

        ICE AdministrationUnitCode { get; set; }

        /// <summary>
        /// Subject and Consumable are single settable references. The participant-style members
        /// that follow are get-only collections.
        /// </summary>
        ISubject Subject { get; set; }

        ISpecimenCollection Specimen { get; }

        IConsumable Consumable { get; set; }

        IPerformer2Collection Performer { get; }

        IAuthorCollection Author { get; }

        IInformant12Collection Informant { get; }

        IParticipant2Collection Participant { get; }

        IEntryRelationshipCollection EntryRelationship { get; }

        IReferenceCollection Reference { get; }

        IPreconditionCollection Precondition { get; }


        // Common Attributes
        string NullFlavor { get; set; }

        string ClassCode { get; set; }

        /// <summary>
        /// MoodCode is typed with the x_DocumentSubstanceMood enum, while ClassCode above stays a
        /// string. Only values of that enum can be assigned to MoodCode.
        /// </summary>
        x_DocumentSubstanceMood MoodCode { get; set; }

        // Interface Attributes
        bool NegationInd { get; set; }

        bool NegationIndSpecified { get; set; }
    }
    #endregion
    
    #region SubstanceAdministrationCollection
    /// <summary>
    /// Collection of ISubstanceAdministration with the standard shape.
    /// </summary>
    [ComVisible(true)]
    [Guid("f5ab2f4f-fde9-491d-9acd-669c616584dd")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]    
    public interface ISubstanceAdministrationCollection : ICDACollection, IEnumerable, IEnumerable<ISubstanceAdministration>
    {
        [DispId(0)]
        ISubstanceAdministration this[int index] { get; }

        [DispId(1)]
        int Count { get; }

        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(ISubstanceAdministration value);

        [DispId(4)]
        ISubstanceAdministration Append();

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(ISubstanceAdministration value);

        [DispId(7)]
        int IndexOf(ISubstanceAdministration item);

        [DispId(8)]
        void Exchange(ISubstanceAdministration item1, ISubstanceAdministration item2);

        [DispId(-4)]
        new IEnumerator GetEnumerator();
    }
    #endregion

    #region Template 20070130
    #endregion
    
    #region Supply
    /// <summary>
    /// Supply mirrors SubstanceAdministration in its shared members. It differs in PriorityCode, in
    /// its quantity and time members, in Product in place of Consumable, and in a typed ClassCode.
    /// </summary>
    [ComVisible(true)]
    [Guid("eaf44aec-b7e0-4576-a68a-d83d9dd3081e")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISupply : IHL73Object,ICDAObject,ICDAElement
    {
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }

        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set;}

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        // Common Properties
        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        // Interface Properties
        IIICollection Id { get; }

        ICD Code { get; set; }

        IED Text { get; set; }

        ICS StatusCode { get; set; }

        ISXCM_TSCollection EffectiveTime { get; }

        /// <summary>
        /// Here PriorityCode is a get-only collection, while SubstanceAdministration.PriorityCode
        /// is a single settable value. Code that handles both entry types cannot assign to this
        /// one.
        /// </summary>
        ICECollection PriorityCode { get; }

        IIVL_INT RepeatNumber { get; set; }

        /// <summary>
        /// IndependentInd is a settable data-type object, not a plain bool, so it has no Specified
        /// companion.
        /// </summary>
        IBL IndependentInd { get; set; }

        IPQ Quantity { get; set; }

        /// <summary>
        /// ExpectedUseTime is one settable interval, unlike EffectiveTime, which is a collection.
        /// </summary>
        IIVL_TS ExpectedUseTime { get; set; }

        ISubject Subject { get; set; }

        ISpecimenCollection Specimen { get; }

        IProduct Product { get; set; }

        IPerformer2Collection Performer { get; }

        IAuthorCollection Author { get; }

        IInformant12Collection Informant { get; }

        IParticipant2Collection Participant { get; }

        IEntryRelationshipCollection EntryRelationship { get; }

        IReferenceCollection Reference { get; }

        IPreconditionCollection Precondition { get; }


        // Common Attributes
        string NullFlavor { get; set; }

        // Interface Attributes
        ActClassSupply ClassCode { get; set; }

        x_DocumentSubstanceMood MoodCode { get; set; }
    }
    #endregion
    
    #region SupplyCollection
    /// <summary>
    /// Collection of ISupply with the standard shape.
    /// </summary>
    [ComVisible(true)]
    [Guid("d20289b7-084b-4f26-bc56-1813123d01b8")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]    
    public interface ISupplyCollection : ICDACollection, IEnumerable, IEnumerable<ISupply>
    {
        [DispId(0)]
        ISupply this[int index] { get; }

        [DispId(1)]
        int Count { get; }

        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(ISupply value);

        [DispId(4)]
        ISupply Append();

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(ISupply value);

        [DispId(7)]
        int IndexOf(ISupply item);

        [DispId(8)]
        void Exchange(ISupply item1, ISupply item2);

        [DispId(-4)]
        new IEnumerator GetEnumerator();
    }
    #endregion
    
    #region Template 20070324
    #endregion

    #region IELA01.Ver20070226
    #endregion
    
    #region TEL
    /// <summary>
    /// TEL joins the data-type family through IURL, IANY and IDataTypeElement rather than
    /// ICDAElement. It keeps the shared Xml, Lazy, Equals and ChildObjects dispatch numbers.
    /// </summary>
    [ComVisible(true)]
    [Guid("4a00a112-a28b-411e-82cf-09c5c480730a")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ITEL : IHL73Object,ICDAObject,IURL,IANY,IDataTypeElement 
    {
        [DispId(1001)]
        [Browsable(false)]
        new string Xml { get; }

        [DispId(1002)]
        [Browsable(false)]
        new bool Lazy { get; set;}

        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        [DispId(2000)]
        [Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        /// <summary>
        /// UseablePeriod is a get-only collection of time values, so an address can carry several
        /// validity periods.
        /// </summary>
        ISXCM_TSCollection UseablePeriod { get; }


        // Attributes
        string Use { get; set; }

        string Value { get; set; }

        // Common Attributes
        string NullFlavor { get; set; }
    }
    #endregion
    
    #region ITELCollection
    /// <summary>
    /// Collection of ITEL with the standard shape, used where an element holds several telecom
    /// addresses.
    /// </summary>
    [ComVisible(true)]
    [Guid("430ff6eb-37da-4fd9-add5-121eec3b5700")]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]    
    public interface ITELCollection : ICDACollection, IEnumerable, IEnumerable<ITEL>
    {
        /// <summary>
        /// Default-member indexer at DispId 0, so coll(i) works from late-bound clients.
        /// </summary>
        [DispId(0)]
        ITEL this[int index] { get; }

        [DispId(1)]
        int Count { get; }

        [DispId(2)]
        bool Delete(object index);

        [DispId(3)]
        void Add(ITEL value);

        [DispId(4)]
        ITEL Append();

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(ITEL value);

        [DispId(7)]
        int IndexOf(ITEL item);

        [DispId(8)]
        void Exchange(ITEL item1, ITEL item2);

        /// <summary>
        /// DispId -4 enumerator, which gives COM clients For Each iteration over telecom addresses.
        /// </summary>
        [DispId(-4)]
        new IEnumerator GetEnumerator();
    }
    #endregion
}
