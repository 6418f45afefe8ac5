/*
 * Declares the COM-visible IHXIT_PQ data type interface, which extends IPQ with a ValidTime
 * interval, a collection of IPQR translations and a unit string.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("534d371e-28d6-464c-ba00-388331544f20")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IHXIT_PQ : IHL73Object, ICDAObject, IPQ, IQTY, IANY, IDataTypeElement
	{
		/// <summary>
		/// Value holds a double, paired with the string Unit declared below.
		/// </summary>
		double Value { get; set; }
		[DispId(1001), Browsable(false)] new string Xml { get; }
		[DispId(1002), Browsable(false)] new bool Lazy { get; set; }
		[DispId(2000), Browsable(false)] new IHL73ObjectCollection ChildObjects { get; }

		[DispId(1000)] bool Equals([MarshalAs(UnmanagedType.IDispatch)] Object obj);

		IIVL_TS ValidTime { get; set; }
		IPQRCollection Translation { get; }
		string Unit { get; set; }
		new string NullFlavor { get; set; }
	}
}
