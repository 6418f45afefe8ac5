/*
 * Describes a labeled drug as a COM-visible dual interface with a Code as ICE, a Name as IEN, a
 * string ClassCode and a typed determiner code. IManufacturedProduct refers to it through
 * AsLabeledDrug.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("bd2cc626-d56c-4e21-9cc6-f07b1369942f")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface ILabeledDrug : IHL73Object, ICDAObject, ICDAElement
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

    ICE Code { get; set; }

    IEN Name { get; set; }

    new string NullFlavor { get; set; }

    string ClassCode { get; set; }

    /// <summary>
    /// DeterminerCode takes an EntityDeterminerDetermined value and has its own
    /// DeterminerCodeSpecified flag. ClassCode is a plain string with no such flag.
    /// </summary>
    EntityDeterminerDetermined DeterminerCode { get; set; }

    bool DeterminerCodeSpecified { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
