namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVL_PPD_PQ is a uniform probability distribution for a set of physical quantities, i.e., given
	/// a set of points distributed uniformly over a one-dimensional space (length), only one of the points has a non-zero probability
	/// which equals 1.0/length, and all points outside the continuous range of the set have no probability at all.<a href="#ppd_definition">(d)</a></p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("fdaea434-9257-47c5-ad24-402d2236d82c")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVL_PPD_PQ : IHL73Object, ICDAObject, ISXCM_PPD_PQ, IPPD_PQ, IPQ, IQTY, IANY, IDataTypeElement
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
		IPPD_PQ Center { get; }
		IIVXB_PPD_PQ High { get; }
		IIVXB_PPD_PQ Low { get; }
		/// <summary>
		/// Value is a double, so quantities carry binary rounding. For example, 0.1 is not stored
		/// exactly.
		/// </summary>
		double Value { get; set; }
		IPPD_PQ Width { get; }
		IPPD_PQCollection Items { get; }
		SetOperator Operator { get; set; }
		IPQ StandardDeviation { get; set; }
		ProbabilityDistributionType DistributionType { get; set; }
		/// <summary>
		/// An enum always holds some value, so this flag separates a chosen DistributionType from
		/// the default one.
		/// </summary>
		bool DistributionTypeSpecified { get; set; }
		/// <summary>
		/// Translation is get-only, so callers change its contents rather than replace it.
		/// </summary>
		IPQRCollection Translation { get; }
		string Unit { get; set; }
		string NullFlavor { get; set; }
		void Reset() ;
		/// <summary>
		/// Every argument is optional, and an omitted Value arrives as 0.0. Bounds, width and
		/// center can be set only here.
		/// </summary>
		IIVL_PPD_PQ Init(
			[Optional][DefaultParameterValue(0.0)]double Value,
			[Optional]IIVXB_PPD_PQ low,
			[Optional]IIVXB_PPD_PQ high,
			[Optional]IPPD_PQ width,
			[Optional]IPPD_PQ center) ;
	}
}
