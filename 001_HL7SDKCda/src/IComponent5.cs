/*
 * Describes a COM-visible component element that holds one ISection along with realm, type id,
 * template and null-flavor data. Its TypeCode is an enum, and it carries a context-conduction
 * flag.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Serialization;
using HL7SDK;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.IComponent5)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent5 : IHL73Object, ICDAObject, ICDAElement
    {

        [DispId(1001), Browsable(false)]
        new string Xml { get; }

        [DispId(1002), Browsable(false)]
        new bool Lazy { get; set; }

        /// <summary>
        /// ChildObjects is read-only and hidden from designers by Browsable(false).
        /// </summary>
        [DispId(2000), Browsable(false)]
        new IHL73ObjectCollection ChildObjects { get; }

        ICSCollection RealmCode { get; }

        IInfrastructureRoottypeId TypeId { get; set; }

        IIICollection TemplateId { get; }

        ISection Section { get; set; }

        string NullFlavor { get; set; }

        ActRelationshipHasComponent TypeCode { get; set; }

        /// <summary>
        /// An enum cannot be null, so this flag is what marks TypeCode as present or absent.
        /// </summary>
        bool TypeCodeSpecified { get; set; }

        bool ContextConductionInd { get; set; }

        bool ContextConductionIndSpecified { get; set; }

        /// <summary>
        /// The argument is marshalled as IDispatch, and DispId 1000 fixes the dispatch id.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

    }
}
