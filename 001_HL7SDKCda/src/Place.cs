using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	[ComVisible(true)]
	[Guid("1468efd7-3378-4de0-8757-a879d126e7c3")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IPlace: IHL73Object, ICDAObject, ICDAElement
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
    
    /// <summary>Element: Place name</summary>
    /// <remarks>Required. </remarks>
    IEN Name{get; set;}
    
    /// <summary>Element: Place address</summary>
    /// <remarks>Required. </remarks>
    IAD Addr{get; set;}
    
    
    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}

    /// <summary>Attribute: Class</summary>
    /// <type>Set of 7 enumerated values</type>
    /// <maps>@classCode</maps>
    /// <remarks>Fix Value: 'PLC' </remarks>     
    EntityClassPlace ClassCode{get;set;}
    
    
    /// <summary>Helper: Indicates whether the attribude item Class was sent on the last serialization</summary>
    bool ClassCodeSpecified {get;set;}
    

    /// <summary>Attribute: Determent Code</summary>
    /// <maps>@determinerCode</maps>
    /// <remarks>Fix Value: 'INSTANCE' </remarks>     
    string DeterminerCode{get;set;}

		/// <summary>
		/// Marshalled as IDispatch; DispId 1000 is common to every CDA interface here.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of IPlace. The new members hide the untyped ICDACollection members.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("d86ebc4d-6552-4b21-970d-6e6f7e7f2439")]
	public interface IPlaceCollection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPlace>
	{
		/// <summary>
		/// DispId 0 makes this the default member for late-bound indexing.
		/// </summary>
		[DispId(0)]
		new IPlace       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		[DispId(2)]
    new bool               Delete      (object index);
		[DispId(3)]
		new void               Add         (IPlace value);
    
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IPlace value);
		[DispId(7)]
		int                    IndexOf     (IPlace item);
		[DispId(8)]
		void                   Exchange    (IPlace item1, IPlace item2);
        
    /// <summary>
    /// DispId -4 exposes the enumerator to For Each in COM clients.
    /// </summary>
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
		[DispId(4)]
		new IPlace       Append      ();
	}
}
