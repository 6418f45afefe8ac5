/*
 * Declares the COM-visible dual contract for an authorization element, whose one payload is a
 * consent, alongside realm codes, a type id, template ids, a null flavor and a type code. COM
 * clients compile against its Guid and DispIds, so those must stay stable.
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
   /// Public Interface IAuthorization
   /// </summary>
   [ComVisible(true), Guid("9f61008f-8983-4b32-9ecd-a776b3a79a43"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAuthorization: IHL73Object, ICDAObject, ICDAElement {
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
      /// The property is settable, so a caller can replace the whole consent object rather than
      /// edit it in place.
      /// </summary>
      IConsent Consent { get; set; }

      string NullFlavor { get; set; }

      string TypeCode { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
