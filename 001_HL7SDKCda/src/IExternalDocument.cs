/*
 * Declares the COM-visible dual interface for an external document element. It has the same
 * members as the external act interface, plus SetId and VersionNumber, and inherited members are
 * re-declared with new at fixed dispatch IDs.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Xml;
using HL7SDK.Utility;

namespace HL7SDK.Cda
{
	[Guid("70f1d46b-7e1d-4e00-affe-ee489913856b")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IExternalDocument : IHL73Object, ICDAObject, ICDAElement
	{
		[DispId(1001), Browsable(false)] new string Xml { get; }
		[DispId(1002), Browsable(false)] new bool Lazy { get; set; }
		[DispId(2000), Browsable(false)] new IHL73ObjectCollection ChildObjects { get; }

		[DispId(1000)] bool Equals([MarshalAs(UnmanagedType.IDispatch)] Object obj);

		ICSCollection RealmCode { get; }
		new IInfrastructureRoottypeId TypeId { get; set; }
		new IIICollection TemplateId { get; }
		new IIICollection Id { get; }
		new ICD Code { get; set; }
		new IED Text { get; set; }
		/// <summary>
		/// SetId and VersionNumber are the two members added beyond the shape shared with the
		/// external act, observation and procedure interfaces in this document.
		/// </summary>
		III SetId { get; set; }
		IINT VersionNumber { get; set; }
		new string NullFlavor { get; set; }
		new string ClassCode { get; set; }
		new string MoodCode { get; set; }
	}
}
