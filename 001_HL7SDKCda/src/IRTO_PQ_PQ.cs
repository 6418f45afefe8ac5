/*
 * Defines a COM-visible dual interface joining ICDAObject and IQTY whose Numerator and Denominator
 * are both IPQ. It also has the Xml, Lazy, ChildObjects and NullFlavor members shared with the
 * other element interfaces.
 */
namespace HL7SDK.Cda
{
  using System;
  using System.Diagnostics.CodeAnalysis;
  using System.Xml;
  using System.Xml.XPath;
  using System.Runtime.InteropServices;

  /// <summary>
  /// Represents the HL7 CDA IRTO.PQ.PQ element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("3FF26BC3-659E-48CC-A08A-69EE2D96D81B")]
	public interface IRTO_PQ_PQ : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.IQTY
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
    /// Numerator, Denominator and NullFlavor carry no DispId attribute, so their dispatch
    /// identifiers are assigned by COM interop rather than fixed here.
    /// </summary>
    HL7SDK.Cda.IPQ Numerator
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

  } // IRTO_PQ_PQ
} 
