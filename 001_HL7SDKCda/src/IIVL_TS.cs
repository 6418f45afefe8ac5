namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVL_TS is a set of points in time.  IVL_TS is a continuous set determined by the time of the
	/// lower and upper bounds of a set of time intervals.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("8bd205fa-77e8-4176-84e2-953b5c98cdbe")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVL_TS : IHL73Object, ICDAObject, ISXCM_TS, ITS, IQTY, IANY, IDataTypeElement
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
		ITS Center { get; }
		IIVXB_TS High { get; }
		IIVXB_TS Low { get; }
		/// <summary>
		/// Width is a quantity, a duration, while Center is a time point.
		/// </summary>
		IPQ Width { get; }
		SetOperator Operator { get; set; }
		/// <summary>
		/// The time value is held as text.
		/// </summary>
		string Value { get; set; }
		string NullFlavor { get; set; }
		void Reset() ;
		/// <summary>
		/// An omitted Value arrives as null, and the other arguments are optional.
		/// </summary>
		IIVL_TS Init(
			[Optional][DefaultParameterValue(null)]string Value,
			[Optional]IIVXB_TS low,
			[Optional]IIVXB_TS high,
			[Optional]IPQ width,
			[Optional]ITS center) ;
	}
}
