/*
 * Exposes a related-document element to COM clients as a dual interface. It has RealmCode, TypeId
 * and TemplateId, a settable ParentDocument child, a NullFlavor string and a TypeCode typed
 * x_ActRelationshipDocument.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

  /// <summary>
	/// Represents the HL7 CDA IRelatedDocument element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("90C56C63-3A14-460F-8340-810E61066EAB")]
	public interface IRelatedDocument : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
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

   
    /// <summary>
    /// ParentDocument has a setter, so a caller can replace the whole IParentDocument object rather
    /// than only edit the returned one.
    /// </summary>
    HL7SDK.Cda.IParentDocument ParentDocument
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
    /// TypeCode takes x_ActRelationshipDocument values, not free strings, as IReference does with
    /// its own x_ type.
    /// </summary>
    HL7SDK.Cda.x_ActRelationshipDocument TypeCode
    {
      get;
      set;
    }

  } // IRelatedDocument
} // HL7SDK.Cda namespace
