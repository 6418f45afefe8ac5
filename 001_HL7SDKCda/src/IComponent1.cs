/*
 * Declares the COM interface for a component holding an encompassing encounter. Alongside it sit
 * realm codes and template ids as collections, a type id, a null flavor and a relationship type
 * code.
 */
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace HL7SDK.Cda
{     
    [Guid("0eb2e7da-f15a-4777-99e3-ca885ebca863")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent1 : ICDAObject, ICDAElement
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
        IEncompassingEncounter EncompassingEncounter { get; set; }
        string NullFlavor { get; set; }
        /// <summary>
        /// TypeCode is a non-nullable enum; TypeCodeSpecified is a separate bool kept beside it.
        /// </summary>
        ActRelationshipHasComponent TypeCode { get; set; }
        bool TypeCodeSpecified { get; set; }
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)]object obj);
    }
}
