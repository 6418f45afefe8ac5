/*
 * Declares the COM-visible dual interface for a guardian element: identifiers, a coded value,
 * address and telecom collections, and a related entity exposed both untyped and as typed person
 * or organization views. Inherited members are re-declared with new at fixed dispatch IDs.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Xml;
using HL7SDK.Utility;

namespace HL7SDK.Cda
{
	[Guid("084f14c2-f53d-42bb-8bed-6ffdaaadcd94")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IGuardian : IHL73Object, ICDAObject, ICDAElement
	{
		[DispId(1001), Browsable(false)] new string Xml { get; }
		[DispId(1002), Browsable(false)] new bool Lazy { get; set; }
		[DispId(2000), Browsable(false)] new IHL73ObjectCollection ChildObjects { get; }

		[DispId(1000)] bool Equals([MarshalAs(UnmanagedType.IDispatch)] Object obj);

		ICSCollection RealmCode { get; }
		new IInfrastructureRoottypeId TypeId { get; set; }
		new IIICollection TemplateId { get; }
		new IIICollection Id { get; }
		/// <summary>
		/// Code is typed ICE here, whereas the external act, document, observation and procedure
		/// interfaces use ICD.
		/// </summary>
		new ICE Code { get; set; }
		IADCollection Addr { get; }
		ITELCollection Telecom { get; }
		/// <summary>
		/// Item is marshalled as an IDispatch pointer in both directions, so late-bound clients can
		/// get or set it with any automation object; AsPerson and AsOrganization offer typed
		/// IPerson and IOrganization access.
		/// </summary>
		Object Item { [return: MarshalAs(UnmanagedType.IDispatch)] get; [param: MarshalAs(UnmanagedType.IDispatch)] set; }
		IPerson AsPerson { get; set; }
		IOrganization AsOrganization { get; set; }
		new string NullFlavor { get; set; }
		new string ClassCode { get; set; }
	}
}
