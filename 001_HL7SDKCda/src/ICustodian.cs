/*
 * Describes a COM-visible custodian element that holds one IAssignedCustodian along with realm,
 * type id, template, null-flavor and string type-code data.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Serialization;
using HL7SDK;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.ICustodian)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICustodian : IHL73Object, ICDAObject, ICDAElement
    {
        [DispId(1001), Browsable(false)]
        new string Xml { get; }

        [DispId(1002), Browsable(false)]
        new bool Lazy { get; set; }

        [DispId(2000), Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        /// <summary>
        /// This is a single settable reference, not a collection.
        /// </summary>
        IAssignedCustodian AssignedCustodian { get; set; }

        string NullFlavor { get; set; }

        string TypeCode { get; set; }

        /// <summary>
        /// The argument is marshalled as IDispatch, and DispId 1000 fixes the dispatch id.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }
}
