/*
 * Declares the coded-with-equivalents interface as a COM dual interface deriving from ICD. It adds
 * no members of its own.
 */
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace HL7SDK.Cda
{
    [Guid("d1046221-eb1e-4a04-8588-0961c3c7e945")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICE : ICD
    {
        /// <summary>
        /// Each inherited member is restated with new, because a COM client calling through ICE
        /// reaches only members declared on ICE itself. Dropping one would hide it from such
        /// clients.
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
