/*
 * Describes a COM-visible custodian organization element with identifiers, a name, one telecom
 * entry, an address, and string class and determiner codes, plus the shared realm, type id and
 * template members.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Serialization;
using HL7SDK;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.ICustodianOrganization)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICustodianOrganization : IHL73Object, ICDAObject, ICDAElement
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
        /// Id is get-only, so identifiers are changed through the returned collection.
        /// </summary>
        IIICollection Id { get; }

        ION Name { get; set; }

        /// <summary>
        /// Telecom holds a single settable ITEL, not a collection.
        /// </summary>
        ITEL Telecom { get; set; }

        IAD Addr { get; set; }

        string NullFlavor { get; set; }

        string ClassCode { get; set; }

        string DeterminerCode { get; set; }

        /// <summary>
        /// The argument is marshalled as IDispatch, and DispId 1000 fixes the dispatch id.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }
}
