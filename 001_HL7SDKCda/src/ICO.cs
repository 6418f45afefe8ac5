/*
 * Declares the coded-ordinal interface on top of ICV. Like its siblings it only restates the
 * inherited members, so they appear on its own COM interface.
 */
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace HL7SDK.Cda
{
    [Guid("27e9e80b-9a32-4cbc-8882-b73555211ec8")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICO : ICV
    {
        [Browsable(false), DispId(1001)]
        new string Xml {get;}

        [Browsable(false), DispId(1002)]
        new bool Lazy { set; get; }
        [Browsable(false), DispId(2000)]
        new IHL73ObjectCollection ChildObjects {get;}
        new IED OriginalText { get; set; }
        new ICRCollection Qualifier { get; }
        new ICDCollection Translation { get; }
        new string Code { get; set; }
        new string CodeSystem { get; set; }
        new string CodeSystemName { get; set; }
        new string CodeSystemVersion { get; set; }
        new string DisplayName { get; set; }
        new string NullFlavor { get; set; }
        /// <summary>
        /// The argument is marshalled as an IDispatch pointer, so a COM caller passes any
        /// automation object and the .NET side receives it as object.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)]object obj);
    }     
}
