namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVXB_MO specify the upper and lower bounds of an interval. Each boundary value can either be
	/// inclusive or exclusive. These interval boundaries are expressed in monetary amounts.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("9f7e0cc2-c743-446f-9533-4a6f1e2a17a2")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVXB_MO : IHL73Object, ICDAObject, IMO, IQTY, IANY, IDataTypeElement
	{
		/// <summary>
		/// Repeated so COM clients of this interface see them directly.
		/// </summary>
		[DispId(1001)] 
		[Browsable(false)]
		string Xml { get; }
		[DispId(1002)] 
		[Browsable(false)]
		bool Lazy { get; set; }
		[DispId(2000)] 
		[Browsable(false)]
		IHL73ObjectCollection ChildObjects { get; }
		[DispId(1000)] 
		bool Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj) ;
		/// <summary>
		/// Value is decimal, a base-ten type, so money amounts stay exact.
		/// </summary>
		decimal Value { get; set; }
		/// <summary>
		/// Inclusive decides whether this amount itself lies inside the interval.
		/// </summary>
		bool Inclusive { get; set; }
		string Currency { get; set; }
		string NullFlavor { get; set; }
	}
}
