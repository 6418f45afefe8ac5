/*
 * Declares the COM-visible dual contract for a range type that joins IIVL_PQ, ISXCM_PQ, IPQ and
 * IQTY. It has get-only Low, High, Center and Width bounds, a unit, a set operator, item and
 * translation collections, and an integer Qty.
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
   /// Public Interface IBXIT_IVL_PQ
   /// </summary>
   [ComVisible(true), Guid("ee210e43-c7bc-43f0-a49e-4270c424181f"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IBXIT_IVL_PQ: IHL73Object, ICDAObject, IIVL_PQ, ISXCM_PQ, IPQ, IQTY, IANY, IDataTypeElement {

      IPQ Center { get; }

      IIVXB_PQ High { get; }

      IIVXB_PQ Low { get; }

      int Qty { get; set; }

      IPQ Width { get; }

      /// <summary>
      /// The bounds have no setters here, so this method is where they are supplied. Every
      /// parameter is optional: Value defaults to 0 and each bound to null. The result is typed
      /// IIVL_PQ, so reaching Qty needs a cast back to IBXIT_IVL_PQ.
      /// </summary>
      IIVL_PQ Init(double Value = 0, IIVXB_PQ low = null, IIVXB_PQ high = null, IPQ width = null, IPQ center = null);

      void Reset();

      [DispId(1001), Browsable(false)]
      new string Xml { get; }

      [DispId(1002), Browsable(false)]
      new bool Lazy { get; set; }

      /// <summary>
      /// Return only direct child objects
      /// </summary>
      [DispId(2000), Browsable(false)]
      new IHL73ObjectCollection ChildObjects { get; }





      IPQCollection Items { get; }

      SetOperator Operator { get; set; }

      IPQRCollection Translation { get; }

      string Unit { get; set; }

      string NullFlavor { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
