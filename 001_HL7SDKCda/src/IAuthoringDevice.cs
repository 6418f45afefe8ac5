/*
 * Declares the COM-visible dual contract for an authoring device: a code, a manufacturer model
 * name, a software name and a get-only collection of maintained entities. Unlike the string
 * ClassCode on the other element contracts here, its class code is the EntityClassDevice enum.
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
   /// Public Interface IAuthoringDevice
   /// </summary>
   [ComVisible(true), Guid("8b6213b9-d7db-4590-9968-05acda87bfdb"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAuthoringDevice: IHL73Object, ICDAObject, ICDAElement {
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

      ICE Code { get; set; }

      ISC ManufacturerModelName { get; set; }

      ISC SoftwareName { get; set; }

      IMaintainedEntityCollection AsMaintainedEntity { get; }

      string NullFlavor { get; set; }

      EntityClassDevice ClassCode { get; set; }

      /// <summary>
      /// An enum can't be null, so this flag follows the XmlSerializer Specified naming pattern to
      /// tell whether ClassCode holds a value.
      /// </summary>
      bool ClassCodeSpecified { get; set; }

      string DeterminerCode { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
