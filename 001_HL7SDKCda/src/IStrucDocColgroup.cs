/*
 * IStrucDocColgroup is a dual COM interface with the same attribute set as IStrucDocCol, plus a
 * get-only Col collection of IStrucDocCol children. Its Align and Valign enums are distinct types
 * from those on IStrucDocCol, so values cannot be assigned between the two without conversion.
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
     Guid("75353ffc-4874-4f69-90b0-1a544dfbd162"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocColgroup :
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
        /// Col is get-only, so the collection cannot be replaced through this interface. Columns
        /// are changed through the collection's own Add, Delete and Append.
        /// </summary>
        IStrucDocColCollection Col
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
        /// Enums cannot be null, so AlignSpecified and ValignSpecified are the flags that mark
        /// Align and Valign as present.
        /// </summary>
        StrucDocColgroupAlign Align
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

        StrucDocColgroupValign Valign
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
