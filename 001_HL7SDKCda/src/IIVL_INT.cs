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
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The IVL_INT is a set of integer numbers.  For continuous sets, the set is determined by the
	/// lower and upper bounds of an interval.  For disjoint sets, the origin of the term holds where IVL is the range of a number
	/// without any holes in it (e.g., the continuous set of numbers from 1.0 to 5.0) and the conceptual domain is INT, the set of
	/// counting numbers, making the conceptual domain of an IVL_INT the "finite" set that forms the range. </p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("bc8df292-cfbb-4d11-ba8a-d181dc78c91a")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIVL_INT : IHL73Object, ICDAObject, ISXCM_INT, IINT, IQTY, IANY, IDataTypeElement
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
		/// Center, High, Low and Width are get-only here, so Init is the only member of this
		/// interface that takes them.
		/// </summary>
		IINT Center { get; }
		IIVXB_INT High { get; }
		IIVXB_INT Low { get; }
		int Value { get; set; }
		IINT Width { get; }
		IINTCollection Items { get; }
		SetOperator Operator { get; set; }
		string NullFlavor { get; set; }
		void Reset() ;
		/// <summary>
		/// A COM caller may omit any argument, and Value then arrives as 0. For a range from 1 to
		/// 5, pass only low 1 and high 5.
		/// </summary>
		IIVL_INT Init(
			[Optional][DefaultParameterValue(0)]int Value,
			[Optional]IIVXB_INT low,
			[Optional]IIVXB_INT high,
			[Optional]IINT width,
			[Optional]IINT center) ;
	}
}
