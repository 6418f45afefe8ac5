namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVXB_PPD_PQ specifies the upper and lower bounds of an interval. Each boundary value can
	/// either be inclusive or exclusive. The meaning of multiple boundaries (e.g., low, high, 3 boundaries) is the same as in the
	/// interval type using the "inclusive" attribute. The probability distributions of boundary values specify inclusive boundaries.
	/// In addition to just specifying a value attribute to make the boundary itself, the probability distribution is attached with
	/// an attribute for standardizedDeviation, distributionType, and translation. The semantics of these attributes are the same as
	/// they had in the probability distribution itself.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("9da124b8-941b-4caa-9d43-23cc8c1cff49")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVXB_PPD_PQ : IHL73Object, ICDAObject, IPPD_PQ, IPQ, IQTY, IANY, IDataTypeElement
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
		/// Value is a double read together with Unit.
		/// </summary>
		double Value { get; set; }
		/// <summary>
		/// Inclusive decides whether Value itself lies inside the interval.
		/// </summary>
		bool Inclusive { get; set; }
		IPQ StandardDeviation { get; set; }
		ProbabilityDistributionType DistributionType { get; set; }
		/// <summary>
		/// An enum always holds a value, so this flag separates a chosen DistributionType from the
		/// default one.
		/// </summary>
		bool DistributionTypeSpecified { get; set; }
		/// <summary>
		/// Translation is get-only, so callers edit its contents rather than replace it.
		/// </summary>
		IPQRCollection Translation { get; }
		string Unit { get; set; }
		string NullFlavor { get; set; }
	}
}
