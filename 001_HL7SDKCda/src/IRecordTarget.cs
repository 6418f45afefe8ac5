/*
 * Exposes a record target element to COM clients as a dual interface. It gives access to its
 * RealmCode and TemplateId collections, its TypeId and PatientRole children, and its NullFlavor,
 * TypeCode and ContextControlCode attributes as strings.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

  /// <summary>
	/// Represents the HL7 CDA IRecordTarget element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("A6C767C8-92C9-4329-9228-1CC29B02BA5D")]
	public interface IRecordTarget : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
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

   
    /// <summary>
    /// RealmCode and TemplateId are get-only, so callers change them through the returned
    /// collection objects rather than by replacing them.
    /// </summary>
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

   
    HL7SDK.Cda.IPatientRole PatientRole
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
    /// TypeCode is a plain string here, whereas IReference and IRelatedDocument type their TypeCode
    /// with dedicated x_ types.
    /// </summary>
    string TypeCode
    {
      get;
      set;
    }

   
    string ContextControlCode
    {
      get;
      set;
    }

  } // IRecordTarget
} // HL7SDK.Cda namespace
