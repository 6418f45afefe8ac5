/*
 * IStrucDocSup is a dual COM interface carrying one settable Text string and no attributes or
 * children. Its Xml, Lazy and ChildObjects are redeclared with new, and ToString is its default
 * member.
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
     Guid("1886cd7c-228d-426c-9cfc-086eb93efd32"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocSup :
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
        /// Text is a plain string, so any nested markup must live elsewhere and not inside this
        /// element.
        /// </summary>
        string Text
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
