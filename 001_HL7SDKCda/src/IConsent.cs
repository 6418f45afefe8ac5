/*
 * Describes a COM-visible consent element with identifiers, a code, a status code, and string
 * class and mood codes. It also exposes the shared Xml, Lazy and ChildObjects members, restated
 * with their DispIds.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Schema;
using System.Xml.Serialization;
using HL7SDK;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.IConsent)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IConsent : IHL73Object, ICDAObject, ICDAElement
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
        /// Id has no setter, like TemplateId, so callers change the returned collection instead of
        /// replacing it.
        /// </summary>
        IIICollection Id { get; }

        ICE Code { get; set; }

        ICS StatusCode { get; set; }

        string NullFlavor { get; set; }

        string ClassCode { get; set; }

        string MoodCode { get; set; }

        /// <summary>
        /// The argument is marshalled as IDispatch, and DispId 1000 gives Equals a fixed dispatch
        /// id.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }
}
