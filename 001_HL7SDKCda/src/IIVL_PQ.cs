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
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVL_PQ is a set of physical quantities.  For continuous sets, the set is determined by the
	/// lower and upper bound of an interval.  For disjoint sets the origin of the term holds where IVL is the range of a physical
	/// quantity without any holes in it (e.g., the continuous set of temperatures from 36.0 to 37.0 Cel) and the conceptual domain is
	/// PQ, the set of physical quantities. Thus, the "discreteness" of an IVL_PQ is not a discreteness of a finite set, but the
	/// discreteness as exemplified by the difference between continuous temperature range versus a heart pulse range.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("bfa9d2b7-6d67-43ac-8162-ed1f29d959b8")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVL_PQ : IHL73Object, ICDAObject, ISXCM_PQ, IPQ, IQTY, IANY, IDataTypeElement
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
		IPQ Center { get; }
		IIVXB_PQ High { get; }
		IIVXB_PQ Low { get; }
		/// <summary>
		/// Value is a double paired with Unit. A range from 36.0 to 37.0 Cel uses the same unit
		/// text on both bounds.
		/// </summary>
		double Value { get; set; }
		IPQ Width { get; }
		IPQCollection Items { get; }
		SetOperator Operator { get; set; }
		/// <summary>
		/// Translation is get-only, so callers edit its contents instead of replacing it.
		/// </summary>
		IPQRCollection Translation { get; }
		string Unit { get; set; }
		string NullFlavor { get; set; }
		void Reset() ;
		/// <summary>
		/// Every argument is optional, and an omitted Value arrives as 0.0.
		/// </summary>
		IIVL_PQ Init(
			[Optional][DefaultParameterValue(0.0)]double Value,
			[Optional]IIVXB_PQ low,
			[Optional]IIVXB_PQ high,
			[Optional]IPQ width,
			[Optional]IPQ center) ;
	}
}
