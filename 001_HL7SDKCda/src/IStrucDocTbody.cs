/*
 * IStrucDocTbody is a dual COM interface with a get-only Tr collection, XmlId, Language and
 * StyleCode. It also carries alignment attributes: Align and Valign enums with their Specified
 * flags, plus Char and Charoff strings. IStrucDocTbodyCollection holds these objects, and
 * IStrucDocTable exposes that collection as Tbody.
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
     Guid("74152209-9a86-490c-b4ef-40cc50bbfbc6"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocTbody :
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
        /// Tr is an IStrucDocTrCollection and is get-only, so its entries are changed through that
        /// collection.
        /// </summary>
        IStrucDocTrCollection Tr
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
        /// Align and Valign are enums, so the paired AlignSpecified and ValignSpecified flags mark
        /// whether each has a value.
        /// </summary>
        StrucDocTbodyAlign Align
        {
            get;
            set;
        }

        bool AlignSpecified
        {
            get;
            set;
        }

        string Char
        {
            get;
            set;
        }

        string Charoff
        {
            get;
            set;
        }

        StrucDocTbodyValign Valign
        {
            get;
            set;
        }

        bool ValignSpecified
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
