/*
 * IStrucDocBr is a dual COM interface that adds no data of its own. It redeclares Xml, Lazy and
 * ChildObjects with new so they carry this interface's DispIds, and it maps ToString and Equals
 * onto COM dispatch ids.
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
     Guid("ff2da19f-e4e0-4bdd-90a2-6a2d8e5fc7fb"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocBr :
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

        #endregion

        #region Methods

        /// <summary>
        /// DispId 0 makes ToString the default member, so a late-bound client that reads the object
        /// as a value gets this string.
        /// </summary>
        [DispId(0)]
        new String ToString();

        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        #endregion

    }

    #endregion

}
