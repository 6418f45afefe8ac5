/*
 * Defines the COM-visible dual contract for an associated entity: identifiers, a code, addresses
 * and telecom entries, plus an associated person and a scoping organization. Its shape matches
 * IAssignedEntity except for the names of those two references.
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
   /// Public Interface IAssociatedEntity
   /// </summary>
   [ComVisible(true), Guid("db91f11f-d138-4a94-9308-4f70fb3ba4a8"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAssociatedEntity: IHL73Object, ICDAObject, ICDAElement {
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

      IIICollection Id { get; }

      ICE Code { get; set; }

      IADCollection Addr { get; }

      ITELCollection Telecom { get; }

      IPerson AssociatedPerson { get; set; }

      IOrganization ScopingOrganization { get; set; }

      string NullFlavor { get; set; }

      string ClassCode { get; set; }


      /// <summary>
      /// The argument is marshalled as an IDispatch pointer, so late-bound COM callers pass an
      /// automation object. DispId 1000 fixes its dispatch slot.
      /// </summary>
      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
