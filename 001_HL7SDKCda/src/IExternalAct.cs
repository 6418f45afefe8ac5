/*
 * Declares the COM-visible dual interface for an external act element. Inherited members are
 * re-declared with new so late-bound callers get them at fixed dispatch IDs, next to the element's
 * identifiers, code, text and its null flavor, class code and mood code strings.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Xml;
using HL7SDK.Utility;

namespace HL7SDK.Cda
{
	[Guid("d9134595-a5c9-40a8-9cb0-37ecc89df5a4")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IExternalAct : IHL73Object, ICDAObject, ICDAElement
	{
		/// <summary>
		/// Browsable(false) keeps Xml, Lazy and ChildObjects out of designer property grids while
		/// COM clients can still reach them by dispatch ID.
		/// </summary>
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
		new string NullFlavor { get; set; }
		new string ClassCode { get; set; }
		new string MoodCode { get; set; }
	}
}
