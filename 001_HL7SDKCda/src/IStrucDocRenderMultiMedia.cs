/*
 * IStrucDocRenderMultiMedia is a dual COM interface with an optional Caption, a ReferencedObject
 * string, and XmlId, Language and StyleCode. It has no Items collection, so its only child content
 * is the caption.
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
     Guid("a407d8ec-73c8-42de-91f2-c46a4d08c9a0"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocRenderMultiMedia :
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

        IStrucDocCaption Caption
        {
            get;
            set;
        }

        /// <summary>
        /// ReferencedObject is typed as a single string, and this contract does not link it to
        /// other objects by reference.
        /// </summary>
        string ReferencedObject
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

    }
    #endregion

}
