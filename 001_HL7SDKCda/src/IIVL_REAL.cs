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
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVL_REAL is a set of real numbers.  For continuous sets, the set is determined by the lower
	/// and upper bounds of an interval.  For disjoint sets, the origin of the term holds where IVL is the range of a number without
	/// any holes in it (e.g., the continuous set of numbers from 1.0 to 5.0) and the conceptual domain is REAL, the real numbers,
	/// making the conceptual domain of an IVL_REAL the "finite" set that forms the range.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("bf300e5b-73af-486b-a587-9bf13ecccf0b")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVL_REAL : IHL73Object, ICDAObject, ISXCM_REAL, IREAL, IQTY, IANY, IDataTypeElement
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
		/// Center, High, Low and Width are get-only, so Init is the only member here that takes
		/// them.
		/// </summary>
		IREAL Center { get; }
		IIVXB_REAL High { get; }
		IIVXB_REAL Low { get; }
		IREAL Width { get; }
		IREALCollection Items { get; }
		SetOperator Operator { get; set; }
		string NullFlavor { get; set; }
		void Reset() ;
		/// <summary>
		/// Every argument is optional, and an omitted Value arrives as 0.0. A range from 1.0 to 5.0
		/// needs only low and high.
		/// </summary>
		IIVL_REAL Init(
			[Optional][DefaultParameterValue(0.0)]double Value,
			[Optional]IIVXB_REAL low,
			[Optional]IIVXB_REAL high,
			[Optional]IREAL width,
			[Optional]IREAL center) ;
	}
}
