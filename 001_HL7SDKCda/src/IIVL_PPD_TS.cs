namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVL_PPD_TS is a uniform probability distribution for a set of moments in time, i.e., given a set
	/// of points distributed uniformly over a one-dimensional space (time), only one of the points has a non-zero probability which
	/// equals 1.0/duration, and all points outside the continuous range of the set have no probability at all. The expectation and the
	/// median of the uniform distribution over the convex range is its midpoint, and all quartiles are equidistant between lower and
	/// upper boundary.<a href="#ppd_definition">(d)</a></p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("f82472cb-6a5e-4963-9ad5-28766777abf1")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVL_PPD_TS : IHL73Object, ICDAObject, ISXCM_PPD_TS, IPPD_TS, ITS, IQTY, IANY, IDataTypeElement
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
		IPPD_TS Center { get; }
		IIVXB_PPD_TS High { get; }
		IIVXB_PPD_TS Low { get; }
		/// <summary>
		/// Width is a quantity, not a time point: the length of a time span is a duration such as 7
		/// with unit d, while Center stays a time.
		/// </summary>
		IPPD_PQ Width { get; }
		/// <summary>
		/// Items is typed as a general IQTYCollection, not as a collection of timestamps.
		/// </summary>
		IQTYCollection Items { get; }
		SetOperator Operator { get; set; }
		IPQ StandardDeviation { get; set; }
		ProbabilityDistributionType DistributionType { get; set; }
		bool DistributionTypeSpecified { get; set; }
		/// <summary>
		/// The time value is held as text, not as a DateTime.
		/// </summary>
		string Value { get; set; }
		string NullFlavor { get; set; }
		void Reset() ;
		/// <summary>
		/// An omitted Value arrives as null. Bounds, width and center can be set only through these
		/// optional arguments.
		/// </summary>
		IIVL_PPD_TS Init(
			[Optional][DefaultParameterValue(null)]string Value,
			[Optional]IIVXB_PPD_TS low,
			[Optional]IIVXB_PPD_TS high,
			[Optional]IPPD_PQ width,
			[Optional]IPPD_TS center) ;
	}
}
