/*
 * IStrucDocCol is a dual COM interface holding attributes: XmlId, Language, StyleCode, Span,
 * Width, Char, Charoff, and Align and Valign enums each with a Specified flag. Span, Width, Char
 * and Charoff are typed string, so nothing in this contract limits them to numbers or lengths.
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
     Guid("41835dc4-6e8e-46fe-b759-becfcf6cc6a5"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocCol :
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

        string Span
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
        /// Align is an enum and cannot be null, so AlignSpecified is the separate flag that marks
        /// it present or absent.
        /// </summary>
        StrucDocColAlign Align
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

        /// <summary>
        /// Valign follows the same pattern, with ValignSpecified as its presence flag.
        /// </summary>
        StrucDocColValign Valign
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
