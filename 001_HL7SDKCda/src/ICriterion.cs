/*
 * Describes a COM-visible criterion element with a code, text, an untyped IANY value, and string
 * class and mood codes. It also carries the shared realm, type id and template members.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Xml;
using System.Xml.Serialization;
using HL7SDK;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.ICriterion)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICriterion : IHL73Object, ICDAObject, ICDAElement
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

        ICD Code { get; set; }

        IED Text { get; set; }

        string NullFlavor { get; set; }

        string ClassCode { get; set; }

        string MoodCode { get; set; }
        /// <summary>
        /// The argument is marshalled as IDispatch, and DispId 1000 fixes the dispatch id.
        /// </summary>
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
        /// <summary>
        /// Value is declared after Equals and has no DispId, so COM assigns its dispatch id.
        /// </summary>
        IANY Value { get; set; }
    }
}
