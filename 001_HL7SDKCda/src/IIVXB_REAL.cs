namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVXB_REAL specify the upper and lower bounds of an interval. Each boundary value can be
	/// inclusive or exclusive.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("00c773a9-7ab8-413d-8465-73db9103f9c0")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVXB_REAL : IHL73Object, ICDAObject, IREAL, IQTY, IANY, IDataTypeElement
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
		double Value { get; set; }
		/// <summary>
		/// Inclusive decides whether Value lies inside the interval. For example, high 5.0
		/// exclusive admits 4.9 but not 5.0.
		/// </summary>
		bool Inclusive { get; set; }
		string NullFlavor { get; set; }
	}
}
