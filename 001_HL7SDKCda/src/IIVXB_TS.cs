namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVXB_TS specifies the upper and lower bounds of an interval.  Each boundary value can either
	/// be inclusive or exclusive.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("bfb5c446-0f4f-42a9-89f2-830cddbe82d2")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVXB_TS : IHL73Object, ICDAObject, ITS, IQTY, IANY, IDataTypeElement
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
		/// This is a DateTime view of the bound, while Value keeps it as text.
		/// </summary>
		DateTime AsDateTime { get; set; }
		/// <summary>
		/// This flag is read-only, so it reports state and callers cannot set it.
		/// </summary>
		bool DateTimeSpecified { get; }
		bool Inclusive { get; set; }
		string Value { get; set; }
		string NullFlavor { get; set; }
	}
}
