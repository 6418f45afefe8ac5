/*
 * Declares the COM-visible dual contract for an assigned custodian element, which links to a
 * custodian organization and carries realm codes, a type id and template ids. COM clients bind
 * either through the vtable or late through IDispatch by DispId. The fixed Guid is the interface's
 * COM identity, so changing it or the DispIds breaks registered clients.
 */
using System;
using System.ComponentModel;
using System.Xml;
using System.Xml.Serialization;
using System.Runtime.InteropServices;
using VALLANOR.HL7.Util;

namespace HL7SDK.Cda
{
   /// <summary>
   /// Public Interface IAssignedCustodian
   /// </summary>
   [ComVisible(true), Guid("84815780-0cd6-4cbd-9189-a020d1228831"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAssignedCustodian: IHL73Object, ICDAObject, ICDAElement {
      /// <summary>
      /// The new modifier hides the inherited Xml so that it answers at dispatch id 1001 on this
      /// interface. It is read-only.
      /// </summary>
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

      ICustodianOrganization RepresentedCustodianOrganization { get; set; }

      string NullFlavor { get; set; }

      string ClassCode { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
