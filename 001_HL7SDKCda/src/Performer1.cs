using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	/// <summary>
	/// Dual COM interface for a service-event performer with function code and time. TypeCode is an
	/// x_ServiceEventPerformer enum rather than a string, so it holds only listed codes. It has no
	/// Specified flag, unlike IPerformer2.
	/// </summary>
	[ComVisible(true)]
	[Guid("e382c892-3a6d-407d-b6e2-72306cdffc1a")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IPerformer1: IHL73Object, ICDAObject, ICDAElement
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
    ICE FunctionCode{get; set;}
    
    /// <summary>Element: Point in Time</summary>
    IIVL_TS Time{get; set;}
    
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
    x_ServiceEventPerformer TypeCode{get;set;}

		/// <summary>
		/// Marshalled as IDispatch, so COM callers compare against another automation object.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of IPerformer1. The new members replace the untyped ICDACollection ones for
	/// COM clients.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("efbbfc92-45ea-483d-8fe4-356bcc485a18")]
	public interface IPerformer1Collection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPerformer1>
	{
		[DispId(0)]
		new IPerformer1       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		[DispId(2)]
    new bool               Delete      (object index);
		[DispId(3)]
		new void               Add         (IPerformer1 value);
    
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IPerformer1 value);
		[DispId(7)]
		int                    IndexOf     (IPerformer1 item);
		/// <summary>
		/// Takes the two items themselves, not their indexes.
		/// </summary>
		[DispId(8)]
		void                   Exchange    (IPerformer1 item1, IPerformer1 item2);
        
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
		/// <summary>
		/// Takes no argument and returns an IPerformer1, so the collection supplies the new item.
		/// Add, by contrast, takes one built by the caller.
		/// </summary>
		[DispId(4)]
		new IPerformer1       Append      ();
	}
}
