/*
 * Exposes a reference element to COM clients as a dual interface. Besides the usual RealmCode,
 * TypeId and TemplateId, it has a SeperatableInd value of type IBL and four As-prefixed child
 * properties for external observation, document, act and procedure. It also has a NullFlavor
 * string and a TypeCode typed x_ActRelationshipExternalReference.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

  /// <summary>
	/// Represents the HL7 CDA IReference element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("D9DF6A1E-178F-4533-A1A9-31A7417D1132")]
	public interface IReference : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
	{
    [DispId(1000)]
    bool Equals(
      [MarshalAsAttribute(UnmanagedType.IDispatch)]
      object obj);

    /// <summary>
    /// Item is the one member here whose value is marshalled as IDispatch in both directions, so
    /// COM clients get and set it as a dispatch object; unlike the members around it, it has no
    /// DispId attribute.
    /// </summary>
    object Item
    {
      [return: MarshalAsAttribute(UnmanagedType.IDispatch)]
      get;
      [param: MarshalAsAttribute(UnmanagedType.IDispatch)]
      set;
    }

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

  
    HL7SDK.Cda.IBL SeperatableInd
    {
      get;
      set;
    }

   
    HL7SDK.Cda.IExternalObservation AsExternalObservation
    {
      get;
      set;
    }

   
    HL7SDK.Cda.IExternalDocument AsExternalDocument
    {
      get;
      set;
    }

   
    HL7SDK.Cda.IExternalAct AsExternalAct
    {
      get;
      set;
    }

   
    HL7SDK.Cda.IExternalProcedure AsExternalProcedure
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
    /// TypeCode uses x_ActRelationshipExternalReference rather than a string, unlike the TypeCode
    /// of IRecordTarget.
    /// </summary>
    HL7SDK.Cda.x_ActRelationshipExternalReference TypeCode
    {
      get;
      set;
    }

  } // IReference
} // HL7SDK.Cda namespace
