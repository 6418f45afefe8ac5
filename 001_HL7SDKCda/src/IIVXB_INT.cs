namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVXB_INT specify the upper and lower bounds of an interval. Each boundary value can either be
	/// inclusive or exclusive.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("106bd861-0cc7-4013-a74f-727224fe1106")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVXB_INT : IHL73Object, ICDAObject, IINT, IQTY, IANY, IDataTypeElement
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
		int Value { get; set; }
		/// <summary>
		/// Inclusive decides whether Value belongs to the interval. For integers, low 1 and high 5
		/// with both exclusive cover only 2 to 4.
		/// </summary>
		bool Inclusive { get; set; }
		string NullFlavor { get; set; }
	}
}
