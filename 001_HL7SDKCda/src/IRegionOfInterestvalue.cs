/*
 * Defines a COM-visible dual interface that joins ICDAObject and IINT and adds an Unsorted boolean
 * and a NullFlavor string. IRegionOfInterestvalueCollection holds its instances for
 * IRegionOfInterest.Value.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Represents the HL7 CDA IRegionOfInterestvalue element.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("08E82B71-55D5-44FC-866F-C38AD352D4B5")]
	public interface IRegionOfInterestvalue : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.IINT
	{
		[DispId(1000)]
		bool Equals(
			[MarshalAsAttribute(UnmanagedType.IDispatch)]
      object obj);

		[DispId(1001)]
		[System.ComponentModel.Browsable(false)]
		new string Xml
		{
			get;
		}

		[DispId(1002)]
		[System.ComponentModel.Browsable(false)]
		new bool Lazy
		{
			get;
			set;
		}

		[DispId(2000)]
		[System.ComponentModel.Browsable(false)]
		new IHL73ObjectCollection ChildObjects
		{
			get;
		}

		/// <summary>
		/// Unsorted and NullFlavor have no DispId attribute, unlike the redeclared Xml, Lazy and
		/// ChildObjects members above.
		/// </summary>
		bool Unsorted
		{
			get;
			set;
		}

		string NullFlavor
		{
			get;
			set;
		}
	}	// IRegionOfInterestvalue
} // HL7SDK.Cda
