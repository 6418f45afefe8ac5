/*
 * IStrucDocTable is a dual COM interface with an optional Caption, Thead and Tfoot, and a get-only
 * Tbody collection. It also carries string attributes for summary, width, border, cell spacing and
 * padding, Frame and Rules enums with presence flags, and a get-only Items collection. Thead and
 * Tfoot are single settable objects while Tbody is a collection, so this contract allows several
 * bodies but only one head and one foot.
 */
namespace HL7SDK.Cda
{
    using System;
    using System.Xml;
    using System.Xml.Schema;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using HL7SDK;

    #region Interface Section

    [ComVisible(true),
     Guid("436fd049-662b-4642-a7c6-f12cf97ddb10"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocTable :
        IHL73Object,
        ICDAObject,
        IStrucDocElement
    {
        #region Properties

        [DispId(1001),
         Browsable(false)]
        new string Xml
        {
            get;
        }

        [DispId(1002),
         Browsable(false)]
        new bool Lazy
        {
            get;
            set;
        }

        [DispId(2000),
         Browsable(false)]
        new IHL73ObjectCollection ChildObjects
        {
            get;
        }

        IStrucDocCaption Caption
        {
            get;
            set;
        }

        IStrucDocThead Thead
        {
            get;
            set;
        }

        IStrucDocTfoot Tfoot
        {
            get;
            set;
        }

        /// <summary>
        /// Tbody cannot be replaced. Add bodies through the collection, for example with Append,
        /// which returns a new IStrucDocTbody.
        /// </summary>
        IStrucDocTbodyCollection Tbody
        {
            get;

        }

        string XmlId
        {
            get;
            set;
        }

        string Language
        {
            get;
            set;
        }

        string StyleCode
        {
            get;
            set;
        }

        string Summary
        {
            get;
            set;
        }

        string Width
        {
            get;
            set;
        }

        /// <summary>
        /// Border, Cellspacing and Cellpadding are strings, so this contract accepts any text
        /// there, not only numbers.
        /// </summary>
        string Border
        {
            get;
            set;
        }

        /// <summary>
        /// Frame and Rules are enums with no null, so FrameSpecified and RulesSpecified mark
        /// whether each is set.
        /// </summary>
        StrucDocTableFrame Frame
        {
            get;
            set;
        }

        bool FrameSpecified
        {
            get;
            set;
        }

        StrucDocTableRules Rules
        {
            get;
            set;
        }

        bool RulesSpecified
        {
            get;
            set;
        }

        string Cellspacing
        {
            get;
            set;
        }

        string Cellpadding
        {
            get;
            set;
        }

        #endregion

        #region Methods

        [DispId(0)]
        new String ToString(); 

        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        #endregion

        #region Content

        IStrucDocElementCollection Items
        {
            get;
        }

        #endregion

    }

    #endregion

}
