/*
 * Declares the COM-visible dual interface for a coded value. It holds a code with its code system,
 * system name, version, display name and null flavor. Original text, qualifiers and translations
 * hang off it, the last two as typed collections.
 */
namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.ComponentModel;

    [Guid("02e8f2b6-9c2d-4576-8d42-76147879b21b")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICD : ICDAObject, IANY, IDataTypeElement
    {
        /// <summary>
        /// Every parameter is optional, so a COM caller may pass any subset of the four fields. The
        /// result is typed ICD, which lets the caller chain further calls.
        /// </summary>
        ICD Init([Optional] object code, [Optional] object codeSystem, [Optional] object codeSystemName, [Optional] object displayName);
        [Browsable(false), DispId(1001)]
        string Xml {get;}

        [Browsable(false), DispId(1002)]
        bool	Lazy { set; get; }
        [Browsable(false), DispId(2000)]
        IHL73ObjectCollection ChildObjects {get;}
        IED OriginalText { get; set; }
        ICRCollection Qualifier { get; }
        ICDCollection Translation { get; }
        string Code { get; set; }
        string CodeSystem { get; set; }
        string CodeSystemName { get; set; }
        string CodeSystemVersion { get; set; }
        string DisplayName { get; set; }
        string NullFlavor { get; set; }
        /// <summary>
        /// DispId 1000 matches the Equals declared on ICDAObject, so late-bound callers reach one
        /// slot from either interface.
        /// </summary>
        [DispId(1000)]
        bool Equals([MarshalAs(UnmanagedType.IDispatch)]object obj);
    }
}
