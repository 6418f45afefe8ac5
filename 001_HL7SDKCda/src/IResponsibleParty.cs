/*
 * Exposes a responsible-party element to COM clients as a dual interface. It has RealmCode, TypeId
 * and TemplateId, a settable AssignedEntity child, and NullFlavor and TypeCode strings, all under
 * a fixed interface Guid.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

  /// <summary>
	/// Represents the HL7 CDA IResponsibleParty element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("EA5EE6D0-9C7D-4680-9650-86A99D3ED801")]
	public interface IResponsibleParty : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
	{
    /// <summary>
    /// Equals takes its argument marshalled as IDispatch and sits at DispId 1000, the same slot it
    /// uses on the other element interfaces here.
    /// </summary>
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
    /// AssignedEntity has both a getter and a setter, so the child can be replaced as a whole.
    /// </summary>
    HL7SDK.Cda.IAssignedEntity AssignedEntity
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

  } // IResponsibleParty
} // HL7SDK.Cda namespace
