/*
 * Exposes a reference range element to COM clients as a dual interface. It carries RealmCode,
 * TypeId, TemplateId, an ObservationRange child that can be replaced through its setter, and
 * NullFlavor and TypeCode strings.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

  /// <summary>
	/// Represents the HL7 CDA IReferenceRange element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("E30ECBA6-188D-4447-A080-BD8F8118891B")]
	public interface IReferenceRange : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
	{
    [DispId(1000)]
    bool Equals(
      [MarshalAsAttribute(UnmanagedType.IDispatch)]
      object obj);

    /// <summary>
    /// Xml has only a getter, so COM clients can read the string but cannot assign it.
    /// </summary>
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
    /// Collections such as RealmCode and TemplateId are reached through getters only.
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

   
    HL7SDK.Cda.IObservationRange ObservationRange
    {
      get;
      set;
    }

   
    string NullFlavor
    {
      get;
      set;
    }

   
    string TypeCode
    {
      get;
      set;
    }

  } // IReferenceRange
} // HL7SDK.Cda namespace
