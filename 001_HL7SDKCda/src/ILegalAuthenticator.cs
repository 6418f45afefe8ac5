/*
 * Describes a legal authenticator element for COM callers. It holds a time as ITS, a signature
 * code as ICS and an IAssignedEntity, with TypeCode and ContextControlCode kept as plain strings.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("8b4f62b0-0aea-4886-8c21-0e6d0d1c3ffa")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface ILegalAuthenticator : IHL73Object, ICDAObject, ICDAElement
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

    ITS Time { get; set; }

    ICS SignatureCode { get; set; }

    /// <summary>
    /// This property has the same IAssignedEntity type as IInformant12.AsAssignedEntity, so one
    /// interface serves both places.
    /// </summary>
    IAssignedEntity AssignedEntity { get; set; }

    new string NullFlavor { get; set; }

    string TypeCode { get; set; }

    string ContextControlCode { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
