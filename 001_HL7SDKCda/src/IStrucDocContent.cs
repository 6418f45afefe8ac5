/*
 * IStrucDocContent is a dual COM interface with XmlId, Language and StyleCode, a Revised enum with
 * its presence flag, and a get-only Items collection of mixed nested content. ToString and Equals
 * are mapped to DispIds 0 and 1000 for COM callers.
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
     Guid("b06dfdf1-9486-4cc6-88ec-310659c3e4aa"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocContent :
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
        /// Revised is an enum and has no null, so RevisedSpecified records whether it is set.
        /// </summary>
        StrucDocContentRevised Revised
        {
            get;
            set;
        }

        bool RevisedSpecified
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
        /// Items is an IStrucDocElementCollection, whose indexer and Add use object, so readers
        /// must check each entry's type.
        /// </summary>
        IStrucDocElementCollection Items
        {
            get;
        }

        #endregion

    }
    #endregion

}
