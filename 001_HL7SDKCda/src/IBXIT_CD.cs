/*
 * Declares the COM-visible dual contract for a coded value type built on ICD: a code with its code
 * system, system name and version, a display name, original text, qualifiers and translations,
 * plus an integer Qty. Each code part is a separate string with its own setter.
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
   /// Public Interface IBXIT_CD
   /// </summary>
   [ComVisible(true), Guid("b9e75969-2453-4407-8adf-e251ed08db83"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IBXIT_CD: IHL73Object, ICDAObject, ICD, IANY, IDataTypeElement {

       /// <summary>
       /// Qty has no DispId attribute, unlike the hidden Xml, Lazy and ChildObjects members below.
       /// </summary>
       int Qty { get; set; }

       [DispId(1001), Browsable(false)]
      new string Xml { get; }

      [DispId(1002), Browsable(false)]
      new bool Lazy { get; set; }

      /// <summary>
      /// Return only direct child objects
      /// </summary>
      [DispId(2000), Browsable(false)]
      new IHL73ObjectCollection ChildObjects { get; }





      IED OriginalText { get; set; }

      ICRCollection Qualifier { get; }

      ICDCollection Translation { get; }

      string Code { get; set; }

      string CodeSystem { get; set; }

      string CodeSystemName { get; set; }

      string CodeSystemVersion { get; set; }

      string DisplayName { get; set; }

      string NullFlavor { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
