/*
 * Exposes an information recipient element to COM as a dual interface. It links to one
 * IIntendedRecipient and types its TypeCode as x_InformationRecipient instead of a string.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("7a4a1dbe-ad74-4d1c-a0c3-41b1e95322aa")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IInformationRecipient : IHL73Object, ICDAObject, ICDAElement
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

    IIntendedRecipient IntendedRecipient { get; set; }

    new string NullFlavor { get; set; }

    /// <summary>
    /// Unlike the string TypeCode on IInformant12, this property takes an x_InformationRecipient
    /// value. Early-bound callers have their assignments checked against that type.
    /// </summary>
    x_InformationRecipient TypeCode { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
