using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	[ComVisible(true)]
	[Guid("c9eef4b1-5a0c-4081-b03d-ad5486d94fbd")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IPerformer2: IHL73Object, ICDAObject, ICDAElement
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
    
    /// <summary>Element: Point in Time</summary>
    IIVL_TS Time{get; set;}
    
    /// <summary>Element: Medical Mode</summary>
    ICE ModeCode{get; set;}
    
    /// <summary>Element: Person</summary>
    /// <remarks>Required. </remarks>
    IAssignedEntity AssignedEntity{get; set;}
    
    
    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}

    /// <summary>Attribute: Type Code</summary>
    /// <maps>@typeCode</maps>
    /// <remarks>Fix Value: 'PRF' </remarks>     
    ParticipationPhysicalPerformer TypeCode{get;set;}
    
    
    /// <summary>Helper: Indicates whether the attribude item Type Code was sent on the last serialization</summary>
    bool TypeCodeSpecified {get;set;}
    

		/// <summary>
		/// Marshalled as IDispatch; DispId 1000 matches the other CDA interfaces.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of IPerformer2, used by IProcedure.Performer.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("9d942c50-0886-4d95-9da5-f498b6320387")]
	public interface IPerformer2Collection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPerformer2>
	{
		[DispId(0)]
		new IPerformer2       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		/// <summary>
		/// The index is typed object, so late-bound callers pass a VARIANT.
		/// </summary>
		[DispId(2)]
    new bool               Delete      (object index);
		[DispId(3)]
		new void               Add         (IPerformer2 value);
    
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IPerformer2 value);
		[DispId(7)]
		int                    IndexOf     (IPerformer2 item);
		[DispId(8)]
		void                   Exchange    (IPerformer2 item1, IPerformer2 item2);
        
    /// <summary>
    /// DispId -4 is the enumerator slot For Each needs in COM clients.
    /// </summary>
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
		[DispId(4)]
		new IPerformer2       Append      ();
	}
}
