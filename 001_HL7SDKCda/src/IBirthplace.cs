/*
 * Declares the COM-visible dual contract for a birthplace element, which wraps a single place
 * together with realm codes, a type id, template ids, a null flavor and a class code.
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
   /// Public Interface IBirthplace
   /// </summary>
   [ComVisible(true), Guid("de03e8de-3643-42c9-8fcc-3c67812dcf36"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IBirthplace: IHL73Object, ICDAObject, ICDAElement {
      [DispId(1001), Browsable(false)]
      new string Xml { get; }

      [DispId(1002), Browsable(false)]
      new bool Lazy { get; set; }

      /// <summary>
      /// Return only direct child objects
      /// </summary>
      [DispId(2000), Browsable(false)]
      new IHL73ObjectCollection ChildObjects { get; }





      ICSCollection RealmCode { get; }

      IInfrastructureRoottypeId TypeId { get; set; }

      IIICollection TemplateId { get; }

      /// <summary>
      /// This is a settable single reference, so assigning to it replaces the place. RealmCode and
      /// TemplateId are get-only collections and are edited in place instead.
      /// </summary>
      IPlace Place { get; set; }

      string NullFlavor { get; set; }

      string ClassCode { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
