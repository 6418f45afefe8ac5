/*
 * Declares the COM-visible dual contract for an author element: a function code, a time and an
 * assigned author, plus realm codes, a type id and template ids. TypeCode and ContextControlCode
 * are plain strings, so the type system does not restrict their values.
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
   /// Public Interface IAuthor
   /// </summary>
   [ComVisible(true), Guid("984e6d66-8318-430a-9315-590c18e8fa22"), InterfaceType(ComInterfaceType.InterfaceIsDual)]
   public interface IAuthor: IHL73Object, ICDAObject, ICDAElement {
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

      ICE FunctionCode { get; set; }

      ITS Time { get; set; }

      /// <summary>
      /// This holds an IAssignedAuthor, which is a different type from the IAssignedEntity that
      /// IAuthenticator uses.
      /// </summary>
      IAssignedAuthor AssignedAuthor { get; set; }

      string NullFlavor { get; set; }

      string TypeCode { get; set; }

      string ContextControlCode { get; set; }


      [DispId(1000)]
      Boolean Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj );
   }
}
