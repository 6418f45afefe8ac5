/*
 * IStrucDocList is a dual COM interface with an optional Caption, a get-only Item collection of
 * IStrucDocItem entries, XmlId, Language, StyleCode and a ListType enum. Unlike most sibling
 * elements it has no Items collection of mixed content, and its children are typed entries.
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
     Guid("854d3b45-bded-4a0b-86cf-1ac735510b0a"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocList :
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

        /// <summary>
        /// Item is get-only, so entries are added through the collection's Add or Append and the
        /// collection cannot be replaced.
        /// </summary>
        IStrucDocItemCollection Item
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

        /// <summary>
        /// ListType has no paired Specified flag here, unlike the Align and Valign enums on other
        /// elements.
        /// </summary>
        StrucDocListListType ListType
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

    }
    #endregion

}
