/*
 * Declares the base COM dual interface that IRTO extends. It joins ICDAObject and IQTY but adds
 * only Equals, the redeclared Xml, Lazy and ChildObjects members, and NullFlavor.
 */
namespace HL7SDK.Cda
{
  using System;
  using System.Diagnostics.CodeAnalysis;
  using System.Xml;
  using System.Xml.XPath;
  using System.Runtime.InteropServices;

  /// <summary>
  /// Represents the HL7 CDA IRTO.QTY.QTY element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("78448AA5-065D-4154-81BB-28A82901480A")]
	public interface IRTO_QTY_QTY : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.IQTY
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
		/// NullFlavor is declared without new here, while IRTO redeclares it with new over this
		/// one.
		/// </summary>
		string NullFlavor
    {
      get;
      set;
    }

  } // IRTO_QTY_QTY
} // HL7SDK.Cda namespace
