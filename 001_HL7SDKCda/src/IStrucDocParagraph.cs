/*
 * IStrucDocParagraph is a dual COM interface with an optional Caption, XmlId, Language and
 * StyleCode, and a get-only Items collection holding the paragraph's mixed content as objects.
 * Xml, Lazy and ChildObjects are redeclared with new so they carry this interface's DispIds.
 */
namespace HL7SDK.Cda
{
    using System;
    using System.Xml;
    using System.Xml.Schema;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Diagnostics.CodeAnalysis;
    using HL7SDK;

    #region Interface Section

    [ComVisible(true),
     Guid("10aa449d-f551-433a-a529-f381f1321607"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocParagraph :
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

        /// <summary>
        /// Caption is a single settable IStrucDocCaption, kept apart from the Items content.
        /// </summary>
        IStrucDocCaption Caption
        {
            get;
            set;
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

        #endregion

        #region Methods

        [DispId(0)]
        new String ToString(); 

        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        #endregion

        #region Content

        /// <summary>
        /// Entries in Items are plain objects, so readers must check each one's type.
        /// </summary>
        IStrucDocElementCollection Items
        {
            get;
        }

        #endregion

    }
    #endregion

}
