/*
 * Declares the COM interface for a concept role. It pairs a name typed ICV with a value typed ICD,
 * and adds an Inverted flag and a null flavor.
 */
namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.ComponentModel;

    [Guid("81103be9-b99b-4bba-b73c-30886cde68ba")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICR : ICDAObject, IANY, IDataTypeElement
    {
        [Browsable(false), DispId(1001)]
        string Xml {get;}

        [Browsable(false), DispId(1002)]
        bool	Lazy { set; get; }
        [Browsable(false), DispId(2000)]
        IHL73ObjectCollection ChildObjects {get;}
        /// <summary>
        /// Name takes the narrower ICV type, while Value accepts any ICD, including ICE, ICV, ICO
        /// and ICS, which derive from it.
        /// </summary>
        ICV Name { get; set; }
        ICD Value { get; set; }
        bool Inverted { get; set; }
        string NullFlavor { get; set; }
        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)]object obj);
    }
}
