namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVXB_PQ specify the upper and lower bounds of an interval. Each boundary value can either be
	/// inclusive or exclusive. These interval boundaries are expressed in physical quantity. </p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("71cf8385-a387-459b-8088-1daa93aa1523")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVXB_PQ : IHL73Object, ICDAObject, IPQ, IQTY, IANY, IDataTypeElement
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
		/// Value is a double and means little without Unit, for example 36.0 with Cel.
		/// </summary>
		double Value { get; set; }
		bool Inclusive { get; set; }
		/// <summary>
		/// Translation is get-only, so callers edit its contents rather than replace it.
		/// </summary>
		IPQRCollection Translation { get; }
		string Unit { get; set; }
		string NullFlavor { get; set; }
	}
}
