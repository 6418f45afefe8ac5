/*
 * Declares the COM-visible dual interface for an external observation element. Its identifiers,
 * code, text and its null flavor, class code and mood code strings are re-declared with new at
 * fixed dispatch IDs.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Xml;
using HL7SDK.Utility;

namespace HL7SDK.Cda
{
	[Guid("e74dbc62-2d75-4965-b97a-7973335ba798")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IExternalObservation : IHL73Object, ICDAObject, ICDAElement
	{
		[DispId(1001), Browsable(false)] new string Xml { get; }
		[DispId(1002), Browsable(false)] new bool Lazy { get; set; }
		[DispId(2000), Browsable(false)] new IHL73ObjectCollection ChildObjects { get; }

		/// <summary>
		/// Equals takes its argument as an IDispatch pointer, so COM clients can compare against
		/// any automation object; it uses dispatch ID 1000, as in the other element interfaces
		/// here.
		/// </summary>
		[DispId(1000)] bool Equals([MarshalAs(UnmanagedType.IDispatch)] Object obj);

		ICSCollection RealmCode { get; }
		new IInfrastructureRoottypeId TypeId { get; set; }
		new IIICollection TemplateId { get; }
		new IIICollection Id { get; }
		new ICD Code { get; set; }
		new IED Text { get; set; }
		new string NullFlavor { get; set; }
		new string ClassCode { get; set; }
		new string MoodCode { get; set; }
	}
}
