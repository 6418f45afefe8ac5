/*
 * Declares the COM-visible GLIST_TS data type interface, holding an ITS Head, an IPQ Increment and
 * a null flavor.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("e3b7cfa3-cef5-4858-b4ab-decf4f7b3666")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IGLIST_TS : IHL73Object, ICDAObject, IANY, IDataTypeElement
	{
		[DispId(1001), Browsable(false)] new string Xml { get; }
		[DispId(1002), Browsable(false)] new bool Lazy { get; set; }
		[DispId(2000), Browsable(false)] new IHL73ObjectCollection ChildObjects { get; }

		[DispId(1000)] bool Equals([MarshalAs(UnmanagedType.IDispatch)] Object obj);

		ITS Head { get; set; }
		/// <summary>
		/// Unlike Head, Increment is typed IPQ rather than ITS, the same type IGLIST_PQ uses for
		/// both of its members.
		/// </summary>
		IPQ Increment { get; set; }
		new string NullFlavor { get; set; }
	}
}
