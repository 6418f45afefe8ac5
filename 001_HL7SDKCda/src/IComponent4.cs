/*
 * Describes a COM-visible component element. It has an untyped Item, nine typed As... properties
 * that each return a different element interface, and realm, type id, template, sequence,
 * null-flavor and context fields. Because the interface is dual and its members carry DispIds,
 * clients can call it through IDispatch or bind to its vtable.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Serialization;
using HL7SDK;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.IComponent4)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent4 : IHL73Object, ICDAObject, ICDAElement
    {
        /// <summary>
        /// Item is marshalled as an IDispatch pointer in both directions, so COM clients pass and
        /// receive an automation object rather than a variant.
        /// </summary>
        new object Item { [return: MarshalAs(UnmanagedType.IDispatch)] get; [param: MarshalAs(UnmanagedType.IDispatch)] set; }

        /// <summary>
        /// Browsable(false) keeps this member, and the two that follow, out of designer property
        /// grids.
        /// </summary>
        [DispId(1001), Browsable(false)]
        new string Xml { get; }

        [DispId(1002), Browsable(false)]
        new bool Lazy { get; set; }

        [DispId(2000), Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        IINT SequenceNumber { get; set; }

        IBL SeperatableInd { get; set; }

        IAct AsAct { get; set; }

        ISubstanceAdministration AsSubstanceAdministration { get; set; }

        IOrganizer AsOrganizer { get; set; }

        IProcedure AsProcedure { get; set; }

        IEncounter AsEncounter { get; set; }

        ISupply AsSupply { get; set; }

        IRegionOfInterest AsRegionOfInterest { get; set; }

        IObservation AsObservation { get; set; }

        IObservationMedia AsObservationMedia { get; set; }

        string NullFlavor { get; set; }

        ActRelationshipHasComponent TypeCode { get; set; }

        /// <summary>
        /// TypeCode is an enum and cannot hold null, so this flag records whether a type code is
        /// present. It follows the XmlSerializer ...Specified naming.
        /// </summary>
        bool TypeCodeSpecified { get; set; }

        bool ContextConductionInd { get; set; }

        bool ContextConductionIndSpecified { get; set; }

        /// <summary>
        /// The argument is marshalled as IDispatch, and DispId 1000 gives Equals a fixed dispatch
        /// id for late-bound calls.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

    }
}
