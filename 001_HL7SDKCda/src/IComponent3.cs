/*
 * Declares the COM interface for a component wrapping one section. It carries realm codes,
 * template ids, a type id, a null flavor and a type code. A context-conduction indicator sits
 * beside them, each of the last two with a Specified flag.
 */
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace HL7SDK.Cda
{
    [Guid("b732772d-e8ae-4a13-bfa0-41978ea8017f")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent3 : ICDAObject, ICDAElement
    {
        [Browsable(false), DispId(1001)]
        new string Xml {get;}

        [Browsable(false), DispId(1002)]
        new bool Lazy { set; get; }
        [Browsable(false), DispId(2000)]
        new IHL73ObjectCollection ChildObjects {get;}
        ICSCollection RealmCode { get; }
        IInfrastructureRoottypeId TypeId { get; set; }
        IIICollection TemplateId { get; }
        /// <summary>
        /// Section is settable, so a caller can replace the wrapped ISection through this property.
        /// </summary>
        ISection Section { get; set; }
        string NullFlavor { get; set; }
        ActRelationshipHasComponent TypeCode { get; set; }
        bool TypeCodeSpecified { get; set; }
        /// <summary>
        /// ContextConductionInd is a plain bool, and ContextConductionIndSpecified is kept as a
        /// separate flag next to it.
        /// </summary>
        bool ContextConductionInd { get; set; }
        bool ContextConductionIndSpecified { get; set; }
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)]object obj);
    }     
}
