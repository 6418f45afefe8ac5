/*
 * Describes a COM-visible consumable element that wraps one IManufacturedProduct together with
 * realm, type id, template and null-flavor data.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Serialization;
using HL7SDK;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.IConsumable)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IConsumable : IHL73Object, ICDAObject, ICDAElement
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

        IManufacturedProduct ManufacturedProduct { get; set; }

        string NullFlavor { get; set; }

        /// <summary>
        /// In this interface TypeCode is a plain string, not an enum, so it has no ...Specified
        /// companion.
        /// </summary>
        string TypeCode { get; set; }

        /// <summary>
        /// The argument is marshalled as IDispatch, and DispId 1000 fixes the dispatch id.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
    }
}
