/*
 * Describes a manufactured product to COM. It exposes a get-only id list, a manufacturer
 * IOrganization, and typed links to an IMaterial and an ILabeledDrug beside an untyped Item that
 * is marshaled as IDispatch.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("a09d4675-471f-42bc-8726-083964064982")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IManufacturedProduct : IHL73Object, ICDAObject, ICDAElement
{
    /// <summary>
    /// Item has no explicit DispId. Its getter and setter both marshal through IDispatch, the same
    /// shape Item has on IInformant12.
    /// </summary>
    new object Item
    {
        [return: MarshalAs(UnmanagedType.IDispatch)]
        get;
        [param: MarshalAs(UnmanagedType.IDispatch)]
        set;
    }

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

    IIICollection Id { get; }

    IMaterial AsMaterial { get; set; }

    ILabeledDrug AsLabeledDrug { get; set; }

    IOrganization ManufacturerOrganization { get; set; }

    new string NullFlavor { get; set; }

    /// <summary>
    /// ClassCode is typed as RoleClassManufacturedProduct and paired with ClassCodeSpecified.
    /// ILabeledDrug.DeterminerCode and ILocation.TypeCode are paired with their own Specified flags
    /// in the same way.
    /// </summary>
    RoleClassManufacturedProduct ClassCode { get; set; }

    bool ClassCodeSpecified { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
