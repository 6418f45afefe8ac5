using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	[ComVisible(true)]
	[Guid("57a1884d-a976-4f91-81d0-160e997994a6")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IProcedure: IHL73Object, ICDAObject, ICDAElement
	{    
    /// <summary>Serializer: Returns Xml serialized representation of the object</summary>
    [DispId(1001)]
    [Browsable(false)]
		string Xml{get; }
    
    /// <summary>Serializer: Indicates whether the serializer should read the object from stream fully or on demand when Child command are called.</summary>
    [DispId(1002)]
    [Browsable(false)]
    bool Lazy{get; set;}
        
    /// <summary>Serializer: Collection of all child objects</summary>
    [DispId(2000)]
    [Browsable(false)]
    IHL73ObjectCollection ChildObjects{get;}

    /// <summary>Element: Realm Code</summary>
    /// <remarks>Required. Collection Instance</remarks>
    ICSCollection RealmCode{ get; }
    
    /// <summary>Element: Type Id</summary>
    /// <remarks>Required. Fix Value: 'POCD_MT000040' </remarks>
    IInfrastructureRoottypeId TypeId{get; set;}
    
    /// <summary>Element: Template Id</summary>
    /// <remarks>Required. Collection Instance</remarks>
    IIICollection TemplateId{ get; }
    
    /// <summary>Element: Identifier</summary>
    /// <remarks>Required. Collection Instance</remarks>
    IIICollection Id{ get; }
    
    /// <summary>Element: Procedure code</summary>
    ICD Code{get; set;}
    
    /// <summary>Element: Text</summary>
    IED Text{get; set;}
    
    /// <summary>Element: Status</summary>
    ICS StatusCode{get; set;}
    
    /// <summary>Element: Effective Time</summary>
    IIVL_TS EffectiveTime{get; set;}
    
    /// <summary>Element: Priority</summary>
    ICE PriorityCode{get; set;}
    
    /// <summary>Element: Language</summary>
    ICS LanguageCode{get; set;}
    
    /// <summary>Element: Method</summary>
    /// <remarks>Collection Instance</remarks>
    ICECollection MethodCode{ get; }
    
    /// <summary>Element: Approach</summary>
    /// <remarks>Collection Instance</remarks>
    ICDCollection ApproachSiteCode{ get; }
    
    /// <summary>Element: Target Site</summary>
    /// <remarks>Collection Instance</remarks>
    ICDCollection TargetSiteCode{ get; }
    
    /// <summary>Element: Anatomical Location</summary>
    ISubject Subject{get; set;}
    
    /// <summary>Element: Material Used</summary>
    /// <remarks>Collection Instance</remarks>
    ISpecimenCollection Specimen{ get; }
    
    /// <summary>Element: Assigned Entity</summary>
    /// <remarks>Required. Collection Instance</remarks>
    IPerformer2Collection Performer{ get; }
    
    /// <summary>Element: Author</summary>
    /// <remarks>Required. Collection Instance</remarks>
    IAuthorCollection Author{ get; }
    
    /// <summary>Element: Informant</summary>
    /// <remarks>Required. Collection Instance</remarks>
    IInformant12Collection Informant{ get; }
    
    /// <summary>Element: Participant</summary>
    /// <remarks>Required. Collection Instance</remarks>
    IParticipant2Collection Participant{ get; }
    
    /// <summary>Element: Entry Relationship</summary>
    /// <remarks>Required. Collection Instance</remarks>
    IEntryRelationshipCollection EntryRelationship{ get; }
    
    /// <summary>Element: External Reference</summary>
    /// <remarks>Collection Instance</remarks>
    IReferenceCollection Reference{ get; }
    
    /// <summary>Element: Logical Condition</summary>
    /// <remarks>Collection Instance</remarks>
    IPreconditionCollection Precondition{ get; }
    
    
    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}

    /// <summary>Attribute: Class Code</summary>
    /// <maps>@classCode</maps>
    /// <remarks>Fix Value: 'PROC' </remarks>     
    string ClassCode{get;set;}

    /// <summary>Attribute: Mood Code</summary>
    /// <type>Set of 11 enumerated values</type>
    /// <maps>@moodCode</maps>
    x_DocumentProcedureMood MoodCode{get;set;}

    /// <summary>Attribute: Negation</summary>
    /// <maps>@negationInd</maps>
    bool NegationInd{get;set;}
    
    
    /// <summary>Helper: Indicates whether the attribude item Negation was sent on the last serialization</summary>
    bool NegationIndSpecified {get;set;}
    

		/// <summary>
		/// Marshalled as IDispatch, so the argument must be an automation object.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of IProcedure. The new members hide the untyped ICDACollection members for
	/// COM clients.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("e64daee5-156d-4ada-bea3-f2a72c1a63cd")]
	public interface IProcedureCollection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IProcedure>
	{
		/// <summary>
		/// DispId 0 is the default member, so script clients can write coll(i).
		/// </summary>
		[DispId(0)]
		new IProcedure       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		/// <summary>
		/// The index is typed object, so late-bound callers pass a VARIANT.
		/// </summary>
		[DispId(2)]
    new bool               Delete      (object index);
		[DispId(3)]
		new void               Add         (IProcedure value);
    
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IProcedure value);
		[DispId(7)]
		int                    IndexOf     (IProcedure item);
		/// <summary>
		/// Takes the two items themselves, not their indexes.
		/// </summary>
		[DispId(8)]
		void                   Exchange    (IProcedure item1, IProcedure item2);
        
    /// <summary>
    /// DispId -4 is the enumerator slot For Each requires.
    /// </summary>
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
		/// <summary>
		/// DispId 4 sits between Add and Clear even though Append is declared last. Dispatch IDs do
		/// not follow declaration order; vtable slots do.
		/// </summary>
		[DispId(4)]
		new IProcedure       Append      ();
	}
}
