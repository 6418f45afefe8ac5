/*
 * Declares the COM-visible dual contract for an authenticator element, which pairs a time and a
 * signature code with an assigned entity. Its single-valued parts are settable references, while
 * realm codes and template ids are exposed as get-only collections.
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
   /// Public Interface IAuthenticator
   /// </summary>
   [ComVisible(true), Guid("99c03162-6b5d-4c78-99ba-95ba49eb7e14"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAuthenticator: IHL73Object, ICDAObject, ICDAElement {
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

      ITS Time { get; set; }

      ICS SignatureCode { get; set; }

      /// <summary>
      /// This takes an IAssignedEntity, the same contract used for assigned entities, so one object
      /// type can be assigned here and elsewhere.
      /// </summary>
      IAssignedEntity AssignedEntity { get; set; }

      string NullFlavor { get; set; }

      string TypeCode { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
