/*
 * Declares the COM-visible dual contract for an assigned entity, which can hold identifiers, a
 * code, addresses, telecom entries, an assigned person and a represented organization. COM clients
 * compile against the Guid and the DispIds, so renumbering or regenerating them breaks existing
 * callers.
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
   /// Public Interface IAssignedEntity
   /// </summary>
   [ComVisible(true), Guid("242ab12f-dbe5-4e58-b5b1-b77031e85660"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAssignedEntity: IHL73Object, ICDAObject, ICDAElement {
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
      /// The collection properties have no setter. Callers add or remove items through the returned
      /// collection instead of replacing it.
      /// </summary>
      IIICollection Id { get; }

      ICE Code { get; set; }

      IADCollection Addr { get; }

      ITELCollection Telecom { get; }

      IPerson AssignedPerson { get; set; }

      IOrganization RepresentedOrganization { get; set; }

      string NullFlavor { get; set; }

      string ClassCode { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
