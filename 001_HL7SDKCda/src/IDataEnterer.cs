/*
 * Describes a COM-visible data-enterer element that pairs a time value with one IAssignedEntity.
 * It also has string type and context-control codes and the shared realm, type id and template
 * members.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Serialization;
using HL7SDK;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.IDataEnterer)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IDataEnterer : IHL73Object, ICDAObject, ICDAElement
    {

        [DispId(1001), Browsable(false)]
        new string Xml { get; }

        [DispId(1002), Browsable(false)]
        new bool Lazy { get; set; }

        [DispId(2000), Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        /// <summary>
        /// Time is a single settable value, not a collection.
        /// </summary>
        ITS Time { get; set; }

        IAssignedEntity AssignedEntity { get; set; }

        string NullFlavor { get; set; }

        string TypeCode { get; set; }

        string ContextControlCode { get; set; }
        
        /// <summary>
        /// The argument is marshalled as IDispatch, and DispId 1000 fixes the dispatch id.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }
}
