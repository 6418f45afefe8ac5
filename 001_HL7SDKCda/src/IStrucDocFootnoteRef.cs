/*
 * IStrucDocFootnoteRef is a dual COM interface with XmlId, Language and StyleCode plus an IDREF
 * string. Unlike IStrucDocFootnote it has no Items collection, so it holds no child content of its
 * own.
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
     Guid("19955079-24be-416d-9e40-92f8efaf4c67"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocFootnoteRef :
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
        /// IDREF is a plain string, and nothing in this contract checks that it matches an XmlId
        /// elsewhere.
        /// </summary>
        string IDREF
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
