/*
 * Declares the COM-visible dual contract for a boolean data type that also derives from
 * IANYNonNull. It exposes the same Value, ValueSpecified and NullFlavor members as IBL but has no
 * Init method.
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
   /// Public Interface IBN
   /// </summary>
   [ComVisible(true), Guid("005c30ab-7cf8-44cd-be71-f16ab188f7f1"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IBN: IHL73Object, ICDAObject, IANYNonNull, IANY, IDataTypeElement {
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

      /// <summary>
      /// A bool has no null state, so this flag follows the XmlSerializer Specified naming pattern
      /// to tell whether Value is present.
      /// </summary>
      bool ValueSpecified { get; set; }

      string NullFlavor { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
