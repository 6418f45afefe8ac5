/*
 * Declares the coded-simple interface deriving from ICV. It restates every inherited member so COM
 * clients bound to ICS can call them directly.
 */
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace HL7SDK.Cda
{    
    [Guid("3bb972db-6baf-43bd-95eb-64e39f49b12d")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICS : ICV
    {
        /// <summary>
        /// Browsable(false) keeps Xml, Lazy and ChildObjects out of design-time property grids.
        /// They stay callable from code and COM.
        /// </summary>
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
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)]object obj);
    }    
}
