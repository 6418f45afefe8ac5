/*
 * Defines a COM-visible dual interface joining ICDAObject and IQTY, with a Numerator typed IMO and
 * a Denominator typed IPQ. It also carries the shared Xml, Lazy, ChildObjects and NullFlavor
 * members.
 */
namespace HL7SDK.Cda
{
  using System;
  using System.Diagnostics.CodeAnalysis;
  using System.Xml;
  using System.Xml.XPath;
  using System.Runtime.InteropServices;
  
  /// <summary>
  /// Represents the HL7 CDA IRTO.MO.PQ element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("03072080-5D6F-4899-9FF2-149DB6A1FF5E")]
	public interface IRTO_MO_PQ : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.IQTY
  {
		[DispId(1000)]
		bool Equals(
			[MarshalAsAttribute(UnmanagedType.IDispatch)] 
      object obj);

    /// <summary>
    /// Browsable(false) hides Xml, Lazy and ChildObjects from property grids; DispIds 1001, 1002
    /// and 2000 match those used on the sibling element interfaces.
    /// </summary>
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

    HL7SDK.Cda.IMO Numerator
    {
      get;
      set;
    }


    HL7SDK.Cda.IPQ Denominator
    {
      get;
      set;
    }

   
		string NullFlavor
    {
      get;
      set;
    }

  } // IRTO_MO_PQ
} // HL7SDK.Cda namespace
