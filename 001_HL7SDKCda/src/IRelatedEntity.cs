/*
 * Exposes a related-entity element to COM clients as a dual interface. It combines RealmCode,
 * TypeId and TemplateId with a Code of type ICE, Addr and Telecom collections, an EffectiveTime of
 * type IIVL_TS, a RelatedPerson child, and NullFlavor and ClassCode strings.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

  /// <summary>
	/// Represents the HL7 CDA IRelatedEntity element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("EF3CF2B6-63D0-4635-80F6-A1903A6D3EC2")]
	public interface IRelatedEntity : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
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

   
    /// <summary>
    /// Addr and Telecom are get-only collections, so their entries are changed through
    /// IADCollection and ITELCollection methods rather than by assigning the property.
    /// </summary>
    HL7SDK.Cda.IADCollection Addr
    {
      get;
    }

   
    HL7SDK.Cda.ITELCollection Telecom
    {
      get;
    }

 
    HL7SDK.Cda.IIVL_TS EffectiveTime
    {
      get;
      set;
    }

   
    HL7SDK.Cda.IPerson RelatedPerson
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
    /// ClassCode is a plain string here, while IRelatedSubject types its ClassCode as
    /// x_DocumentSubject.
    /// </summary>
    string ClassCode
    {
      get;
      set;
    }

  } // IRelatedEntity
} // HL7SDK.Cda namespace
