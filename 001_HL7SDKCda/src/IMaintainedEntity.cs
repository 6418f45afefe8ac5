/*
 * Exposes a maintained entity element to COM with an IIVL_TS EffectiveTime, a MaintainingPerson of
 * type IPerson and a string ClassCode, over the header members redeclared from its base
 * interfaces.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("23c03499-ab15-46a4-901b-0a2b3d97d409")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IMaintainedEntity : IHL73Object, ICDAObject, ICDAElement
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

    IIVL_TS EffectiveTime { get; set; }

    /// <summary>
    /// MaintainingPerson uses the same IPerson type as IIntendedRecipient.InformationRecipient.
    /// </summary>
    IPerson MaintainingPerson { get; set; }

    new string NullFlavor { get; set; }

    string ClassCode { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
