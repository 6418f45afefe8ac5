/*
 * Defines the data type used by the TypeId property of the element interfaces here. It derives
 * from III, IANY and IDataTypeElement rather than ICDAElement. So it carries Root, Extension,
 * AssigningAuthorityName and display members instead of realm and template lists.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("02b60edf-afb5-4f9f-9f30-1a09af03ae55")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IInfrastructureRoottypeId : IHL73Object, ICDAObject, III, IANY, IDataTypeElement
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

    new string Root { get; set; }

    new string Extension { get; set; }

    new string AssigningAuthorityName { get; set; }

    new bool Displayable { get; set; }

    new bool DisplayableSpecified { get; set; }

    new string NullFlavor { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
