/*
 * Exposes a related-subject element to COM clients as a dual interface. It has RealmCode, TypeId
 * and TemplateId, a Code of type ICE, Addr and Telecom collections, a Subject child of type
 * ISubjectPerson, a NullFlavor string and a ClassCode typed x_DocumentSubject.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

  /// <summary>
	/// Represents the HL7 CDA IRelatedSubject element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("75FCA908-7F71-4542-A539-45BD569F617D")]
	public interface IRelatedSubject : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
	{
    [DispId(1000)]
    bool Equals(
      [MarshalAsAttribute(UnmanagedType.IDispatch)]
      object obj);

    [DispId(1001)]
    [System.ComponentModel.Browsable(false)]
    new string Xml
    {
      get;
    }

    [DispId(1002)]
    [System.ComponentModel.Browsable(false)]
    new bool Lazy
    {
      get;
      set;
    }

    [DispId(2000)]
    [System.ComponentModel.Browsable(false)]
    new IHL73ObjectCollection ChildObjects
    {
      get;
    }

   
    HL7SDK.Cda.ICSCollection RealmCode
    {
      get;
    }

   
    HL7SDK.Cda.IInfrastructureRoottypeId TypeId
    {
      get;
      set;
    }

    
    HL7SDK.Cda.IIICollection TemplateId
    {
      get;
    }

   
    HL7SDK.Cda.ICE Code
    {
      get;
      set;
    }

   
    HL7SDK.Cda.IADCollection Addr
    {
      get;
    }

   
    HL7SDK.Cda.ITELCollection Telecom
    {
      get;
    }

 
    /// <summary>
    /// Subject is typed ISubjectPerson and has a setter, so the whole child object can be replaced.
    /// </summary>
    HL7SDK.Cda.ISubjectPerson Subject
    {
      get;
      set;
    }

   
    string NullFlavor
    {
      get;
      set;
    }

   
    /// <summary>
    /// Unlike IRelatedEntity, this interface has no EffectiveTime member and its ClassCode is not a
    /// string.
    /// </summary>
    HL7SDK.Cda.x_DocumentSubject ClassCode
    {
      get;
      set;
    }

  } // IRelatedSubject
} // HL7SDK.Cda namespace
