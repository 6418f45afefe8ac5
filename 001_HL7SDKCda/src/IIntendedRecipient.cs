/*
 * Models the role reached through IInformationRecipient.IntendedRecipient. It exposes id, address
 * and telecom lists as get-only collections and has settable links to one IPerson and one
 * IOrganization, all through a dual COM interface.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("3842200f-424d-44fe-b4be-7467a469c739")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IIntendedRecipient : IHL73Object, ICDAObject, ICDAElement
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

    /// <summary>
    /// The list properties have no setter. Callers change the contents through the returned
    /// collection and cannot replace the collection itself.
    /// </summary>
    IIICollection Id { get; }

    IADCollection Addr { get; }

    ITELCollection Telecom { get; }

    IPerson InformationRecipient { get; set; }

    IOrganization ReceivedOrganization { get; set; }

    new string NullFlavor { get; set; }

    x_InformationRecipientRole ClassCode { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
