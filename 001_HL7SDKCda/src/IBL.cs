/*
 * Declares the COM-visible dual contract for a boolean data type value. It has Value,
 * ValueSpecified and NullFlavor members and an Init method that sets the value.
 */
using System;
using System.ComponentModel;
using System.Xml;
using System.Xml.Serialization;
using System.Runtime.InteropServices;
using System.Xml.XPath;
using VALLANOR.HL7.Util;

namespace HL7SDK.Cda
{
   /// <summary>
   /// Public Interface IBL
   /// </summary>
   [ComVisible(true), Guid("209b37cc-1f8f-4622-8a98-3e6d4a8f9643"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IBL: IHL73Object, ICDAObject, IANY, IDataTypeElement {

      /// <summary>
      /// Init has no DispId attribute and returns an IBL, so its result can be used in the same
      /// expression as the call.
      /// </summary>
      IBL Init(Boolean value);

      [DispId(1001), Browsable(false)]
      new string Xml { get; }

      [DispId(1002), Browsable(false)]
      new bool Lazy { get; set; }

      /// <summary>
      /// Return only direct child objects
      /// </summary>
      [DispId(2000), Browsable(false)]
      new IHL73ObjectCollection ChildObjects { get; }





      bool Value { get; set; }

      bool ValueSpecified { get; set; }

      string NullFlavor { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
