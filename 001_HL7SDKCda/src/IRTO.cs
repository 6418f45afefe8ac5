/*
 * Extends IRTO_QTY_QTY with Numerator and Denominator properties of type IQTY. It redeclares the
 * inherited Xml, Lazy, ChildObjects and NullFlavor members so they belong to this interface's own
 * COM identity.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

  /// <summary>
	/// Represents the HL7 CDA IRTO element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("D68DE9A1-8B48-46ef-AE85-D3F66EF78CBE")]
	public interface IRTO : HL7SDK.Cda.IRTO_QTY_QTY
	{
    /// <summary>
    /// MarshalAs IDispatch makes COM callers pass the compared object as a dispatch pointer rather
    /// than a variant.
    /// </summary>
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

 
    HL7SDK.Cda.IQTY Numerator
    {
      get;
      set;
    }

   
    HL7SDK.Cda.IQTY Denominator
    {
      get;
      set;
    }

   
    new string NullFlavor
    {
      get;
      set;
    }

  } // IRTO
} // HL7SDK.Cda namespace
