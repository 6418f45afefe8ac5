/*
 * Declares the COM-visible dual interface for an external procedure element. It has the same
 * members as the external act and observation interfaces, re-declared with new at fixed dispatch
 * IDs.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Xml;
using HL7SDK.Utility;

namespace HL7SDK.Cda
{
	[Guid("079b8cbc-a1ae-4676-9199-7f56242e28e9")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IExternalProcedure : IHL73Object, ICDAObject, ICDAElement
	{
		[DispId(1001), Browsable(false)] new string Xml { get; }
		[DispId(1002), Browsable(false)] new bool Lazy { get; set; }
		[DispId(2000), Browsable(false)] new IHL73ObjectCollection ChildObjects { get; }

		[DispId(1000)] bool Equals([MarshalAs(UnmanagedType.IDispatch)] Object obj);

		/// <summary>
		/// RealmCode and TemplateId are get-only collections, so callers change their contents
		/// rather than replace them; Code and Text can be replaced whole.
		/// </summary>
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
