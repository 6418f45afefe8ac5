/*
 * Describes an informant element as a COM-visible dual interface. It redeclares with new the
 * header members of IHL73Object, ICDAObject and ICDAElement, so they are exposed here directly. It
 * adds typed links to a related entity and to an assigned entity beside an untyped Item, plus type
 * and context control codes held as strings.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("4e4a8cf3-8558-4f1d-a8ca-df57407169e1")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IInformant12 : IHL73Object, ICDAObject, ICDAElement
{
    /// <summary>
    /// Item has no explicit DispId. Both its getter result and its setter argument are marshaled as
    /// IDispatch pointers, so COM callers exchange automation objects through it.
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

    new IRelatedEntity AsRelatedEntity { get; set; }

    new IAssignedEntity AsAssignedEntity { get; set; }

    new string NullFlavor { get; set; }

    new string TypeCode { get; set; }

    new string ContextControlCode { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
