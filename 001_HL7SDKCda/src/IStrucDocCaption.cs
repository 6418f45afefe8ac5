/*
 * IStrucDocCaption is a dual COM interface with XmlId, Language and StyleCode attributes and a
 * get-only Items collection of mixed child content. Items is an IStrucDocElementCollection, whose
 * entries are plain objects, so callers must test each entry's type when reading it.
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
     Guid("a61fee8c-3a0b-4d3e-91cf-10dc59c269a5"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocCaption :
        IHL73Object,
        ICDAObject,
        IStrucDocElement
    {
        #region Properties

        /// <summary>
        /// Browsable(false) hides Xml, Lazy and ChildObjects from property grids and designers, but
        /// they stay callable from code.
        /// </summary>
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
