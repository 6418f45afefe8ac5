/*
 * IStrucDocItem is a dual COM interface with an optional Caption, XmlId, Language and StyleCode,
 * and a get-only Items collection of mixed content. It is the element type held by
 * IStrucDocItemCollection, which IStrucDocList exposes as its Item property.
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
     Guid("85cdc4dd-244c-46e9-819d-31f6a4e3c9c0"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocItem :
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
        /// Caption holds a single settable IStrucDocCaption, while the body goes in Items.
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
        /// <summary>
        /// DispId 0 makes ToString the default member for late-bound clients.
        /// </summary>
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
