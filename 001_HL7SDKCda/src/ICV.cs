/*
 * Declares the coded-value interface in the chain ICD, ICE, ICV, from which ICO and ICS derive. It
 * adds nothing and restates the inherited members for its own COM surface.
 */
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace HL7SDK.Cda
{    
    [Guid("1f9140bb-1ca3-465f-b513-facca77c8c5f")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICV : ICE
    {
        /// <summary>
        /// Xml, Lazy and ChildObjects keep DispIds 1001, 1002 and 2000, the numbers ICDAObject
        /// assigns, so late binding resolves them alike.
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
