/*
 * Exposes a location participation to COM. It holds one IHealthCareFacility link and a TypeCode of
 * type ParticipationTargetLocation paired with its own TypeCodeSpecified flag.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("85a67e76-a7f8-4de3-9032-351d1d865aac")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface ILocation : IHL73Object, ICDAObject, ICDAElement
{
    [DispId(1001)]
    [Browsable(false)]
    new string Xml { get; }

    [DispId(1002)]
    [Browsable(false)]
    new bool Lazy { get; set; }

    [DispId(2000)]
    [Browsable(false)]
    new IHL73ObjectCollection ChildObjects { get; }

    new ICSCollection RealmCode { get; }

    new IInfrastructureRoottypeId TypeId { get; set; }

    new IIICollection TemplateId { get; }

    IHealthCareFacility HealthCareFacility { get; set; }

    new string NullFlavor { get; set; }

    ParticipationTargetLocation TypeCode { get; set; }

    bool TypeCodeSpecified { get; set; }

    /// <summary>
    /// Equals receives its argument as an IDispatch pointer under DispId 1000, the same id and
    /// signature used across these element interfaces.
    /// </summary>
    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
