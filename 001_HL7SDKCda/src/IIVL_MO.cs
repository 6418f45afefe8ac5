namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Linq;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVL_MO is a set of monetary amounts.  For continuous sets, the set is determined by the lower
	/// and upper bounds of an interval.  For disjoint sets, the origin of the term holds where IVL is the range of a number without
	/// any holes in it (e.g., the continuous set of monetary amounts from CAN$10.00 to CAN$110.00) and the conceptual domain is
	/// MO, the set of monetary amounts, making the conceptual domain of an IVL_MO the "finite" set that forms the range.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("9420bdee-600c-4f06-ad48-de7d6d5ce552")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVL_MO : IHL73Object, ICDAObject, ISXCM_MO, IMO, IQTY, IANY, IDataTypeElement
	{
		/// <summary>
		/// Repeated so COM clients of this interface reach them directly.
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
		/// Bounds, width and center are get-only here, so Init is the only member of this interface
		/// that takes them.
		/// </summary>
		IMO Center { get; }
		IIVXB_MO High { get; }
		IIVXB_MO Low { get; }
		IMO Width { get; }
		IMOCollection Items { get; }
		SetOperator Operator { get; set; }
		string Currency { get; set; }
		string NullFlavor { get; set; }
		void Reset() ;
		/// <summary>
		/// Value is decimal, a base-ten type, so an amount like 10.10 stays exact where a double
		/// would round. It defaults to 0 when omitted.
		/// </summary>
		IIVL_MO Init(
			[Optional]decimal Value,
			[Optional]IIVXB_MO low,
			[Optional]IIVXB_MO high,
			[Optional]IMO width,
			[Optional]IMO center) ;
	}
}
