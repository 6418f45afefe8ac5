/*
 * Declares the COM-visible GLIST_PQ data type interface, whose Head and Increment are both IPQ
 * values, beside a null flavor and the shared Xml, Lazy and ChildObjects members.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("2b2fac73-3eb8-46b7-91fb-c94a9bc3fd30")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IGLIST_PQ : IHL73Object, ICDAObject, IANY, IDataTypeElement
	{
		[DispId(1001), Browsable(false)] new string Xml { get; }
		[DispId(1002), Browsable(false)] new bool Lazy { get; set; }
		[DispId(2000), Browsable(false)] new IHL73ObjectCollection ChildObjects { get; }

		[DispId(1000)] bool Equals([MarshalAs(UnmanagedType.IDispatch)] Object obj);

		IPQ Head { get; set; }
		IPQ Increment { get; set; }
		string NullFlavor { get; set; }
	}
}
