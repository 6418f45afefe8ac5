using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	/// <summary>
	/// Dual COM interface for a playing entity. Quantity and Name are collections, while Code and
	/// Desc are single values. DeterminerCode is fixed at 'KIND' rather than the 'INSTANCE' used by
	/// IPerson and IPlace, and ClassCode at 'MMAT'. Both are plain strings that callers must keep
	/// at those values.
	/// </summary>
	[ComVisible(true)]
	[Guid("96254d6a-b419-4673-bfcc-c3bfa74a0b40")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IPlayingEntity: IHL73Object, ICDAObject, ICDAElement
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
    
    /// <summary>Element: Code</summary>
    ICE Code{get; set;}
    
    /// <summary>Element: Quantity</summary>
    IPQCollection Quantity{ get; }
    
    /// <summary>Element: Name</summary>
    IPNCollection Name{ get; }
    
    /// <summary>Element: Free Text Value</summary>
    IED Desc{get; set;}
    
    
    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}

    /// <summary>Attribute: Class Code</summary>
    /// <maps>@classCode</maps>
    /// <remarks>Fix Value: 'MMAT' </remarks>     
    string ClassCode{get;set;}

    /// <summary>Attribute: Determent Code</summary>
    /// <maps>@determinerCode</maps>
    /// <remarks>Fix Value: 'KIND' </remarks>     
    string DeterminerCode{get;set;}

		/// <summary>
		/// Marshalled as IDispatch, so the compared object must be an automation object.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of IPlayingEntity. The new members hide the untyped ICDACollection members.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("a4fe9597-9216-4998-a303-545a84147320")]
	public interface IPlayingEntityCollection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPlayingEntity>
	{
		[DispId(0)]
		new IPlayingEntity       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		[DispId(2)]
    new bool               Delete      (object index);
		/// <summary>
		/// Takes an item built by the caller; Append instead returns one supplied by the
		/// collection.
		/// </summary>
		[DispId(3)]
		new void               Add         (IPlayingEntity value);
    
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IPlayingEntity value);
		[DispId(7)]
		int                    IndexOf     (IPlayingEntity item);
		[DispId(8)]
		void                   Exchange    (IPlayingEntity item1, IPlayingEntity item2);
        
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
		/// <summary>
		/// Takes no argument and returns the new IPlayingEntity.
		/// </summary>
		[DispId(4)]
		new IPlayingEntity       Append      ();
	}
}
