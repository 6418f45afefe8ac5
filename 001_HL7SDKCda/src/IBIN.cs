/*
 * Declares the COM-visible dual contract for a binary data type value, made of its Text paired
 * with a BinaryDataEncoding Representation and a null flavor. It derives from IANY and
 * IDataTypeElement rather than ICDAElement, so it has no realm codes, type id or template ids.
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
   /// Public Interface IBIN
   /// </summary>
   [ComVisible(true), Guid("f42d28f1-2c16-4687-bc21-c7a07469edb2"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IBIN: IHL73Object, ICDAObject, IANY, IDataTypeElement {
      [DispId(1001), Browsable(false)]
      new string Xml { get; }

      [DispId(1002), Browsable(false)]
      new bool Lazy { get; set; }

      /// <summary>
      /// Return only direct child objects
      /// </summary>
      [DispId(2000), Browsable(false)]
      new IHL73ObjectCollection ChildObjects { get; }





      BinaryDataEncoding Representation { get; set; }

      string Text { get; set; }

      string NullFlavor { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
