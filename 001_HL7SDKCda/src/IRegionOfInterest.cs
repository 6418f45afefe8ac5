/*
 * Exposes a region-of-interest element to COM clients as a dual interface, with the largest member
 * set in this group. It has RealmCode, TypeId, TemplateId, Id and Code, a Value collection of
 * IRegionOfInterestvalue items and a Subject child. It also has collections for Specimen,
 * Performer, Author, Informant, Participant, EntryRelationship, Reference and Precondition, plus
 * XmlId, NullFlavor, ClassCode and MoodCode strings.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Xml;
	using System.Xml.XPath;
	using System.Runtime.InteropServices;

  /// <summary>
	/// Represents the HL7 CDA IRegionOfInterest element.
  /// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("F67E8470-803E-4798-8A09-40CF2AB2E8FC")]
	public interface IRegionOfInterest : HL7SDK.Cda.ICDAObject, HL7SDK.Cda.ICDAElement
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

   
    HL7SDK.Cda.IIICollection Id
    {
      get;
    }

   
    HL7SDK.Cda.ICS Code
    {
      get;
      set;
    }

   
    /// <summary>
    /// Value is get-only and typed IRegionOfInterestvalueCollection, so entries are added with that
    /// collection's Add or Append rather than by assigning the property.
    /// </summary>
    HL7SDK.Cda.IRegionOfInterestvalueCollection Value
    {
      get;
    }

  
    HL7SDK.Cda.ISubject Subject
    {
      get;
      set;
    }

   
    /// <summary>
    /// Every collection property here has only a getter, while the single-object children TypeId,
    /// Code and Subject have setters.
    /// </summary>
    HL7SDK.Cda.ISpecimenCollection Specimen
    {
      get;
    }

   
    HL7SDK.Cda.IPerformer2Collection Performer
    {
      get;
    }

   
    HL7SDK.Cda.IAuthorCollection Author
    {
      get;
    }

   
    HL7SDK.Cda.IInformant12Collection Informant
    {
      get;
    }

   
    HL7SDK.Cda.IParticipant2Collection Participant
    {
      get;
    }

   
    HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship
    {
      get;
    }

   
    HL7SDK.Cda.IReferenceCollection Reference
    {
      get;
    }

   
    HL7SDK.Cda.IPreconditionCollection Precondition
    {
      get;
    }

   
    /// <summary>
    /// XmlId is a string property separate from the Id collection of IIICollection entries.
    /// </summary>
    string XmlId
    {
      get;
      set;
    }

   
    string NullFlavor
    {
      get;
      set;
    }

   
    string ClassCode
    {
      get;
      set;
    }

   
    string MoodCode
    {
      get;
      set;
    }

  } // IRegionOfInterest
} // HL7SDK.Cda namespace
