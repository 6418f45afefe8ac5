/*
 * IStrucDocFootnote is a dual COM interface with XmlId, Language and StyleCode and a get-only
 * Items collection that holds the footnote body as mixed objects. Xml, Lazy and ChildObjects are
 * redeclared with new so they carry this interface's DispIds.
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
     Guid("0a2c1e07-8266-4594-9cb2-c43738e9ccd2"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocFootnote :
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

        #endregion

        #region Methods

        /// <summary>
        /// DispId 0 makes ToString the default member, so late-bound clients that read the object
        /// as a value call it.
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
