/*
 * Describes a COM-visible device element with a code, model and software names, an enum class code
 * and a string determiner code, plus the shared realm, type id and template members.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Serialization;
using HL7SDK;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.IDevice)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IDevice : IHL73Object, ICDAObject, ICDAElement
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

        ICE Code { get; set; }

        ISC ManufacturerModelName { get; set; }

        ISC SoftwareName { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// ClassCode is an enum rather than a string, and this interface declares no ...Specified
        /// flag alongside it.
        /// </summary>
        EntityClassDevice ClassCode { get; set; }

        string DeterminerCode { get; set; }
        /// <summary>
        /// The argument is marshalled as IDispatch, and DispId 1000 fixes the dispatch id.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }
}
