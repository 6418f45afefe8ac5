/*
 * IStrucDocLinkHtml is a dual COM interface with the link attributes Name, Href, Rel, Rev and
 * Title, the shared XmlId, Language and StyleCode, and a get-only Items collection for its mixed
 * content. All link attributes are plain strings, so this contract puts no format on Href or the
 * others.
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
     Guid("05472e0b-011c-4afa-8422-4aefcde1220b"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocLinkHtml :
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

        string Name
        {
            get;
            set;
        }

        string Href
        {
            get;
            set;
        }

        string Rel
        {
            get;
            set;
        }

        string Rev
        {
            get;
            set;
        }

        string Title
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
        /// Items holds the inner content as plain objects and is separate from Title, which is only
        /// a string attribute.
        /// </summary>
        IStrucDocElementCollection Items
        {
            get;
        }

        #endregion

    }
    #endregion

}
