using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	/// <summary>
	/// Dual COM interface for a person. Name is a collection, so one person may carry several
	/// names. ClassCode and DeterminerCode are free strings whose schema values are 'PSN' and
	/// 'INSTANCE', and callers must keep them at those values.
	/// </summary>
	[ComVisible(true)]
	[Guid("145636d3-fa0d-402c-942b-0986ad547c8f")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IPerson: IHL73Object, ICDAObject, ICDAElement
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
    
    /// <summary>Element: Person name</summary>
    /// <remarks>Required. Collection Instance</remarks>
    IPNCollection Name{ get; }
    
    
    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}

    /// <summary>Attribute: Class Code</summary>
    /// <maps>@classCode</maps>
    /// <remarks>Fix Value: 'PSN' </remarks>     
    string ClassCode{get;set;}

    /// <summary>Attribute: Determent Code</summary>
    /// <maps>@determinerCode</maps>
    /// <remarks>Fix Value: 'INSTANCE' </remarks>     
    string DeterminerCode{get;set;}

		/// <summary>
		/// Marshalled as IDispatch, so the argument must be an automation object.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of IPerson. The new members hide the untyped ICDACollection members for COM
	/// clients.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("d569b914-a6d7-4b37-a3bf-55456993d2c1")]
	public interface IPersonCollection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPerson>
	{
		/// <summary>
		/// DispId 0 is the default member, letting script clients index with coll(i).
		/// </summary>
		[DispId(0)]
		new IPerson       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		[DispId(2)]
    new bool               Delete      (object index);
		[DispId(3)]
		new void               Add         (IPerson value);
    
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IPerson value);
		[DispId(7)]
		int                    IndexOf     (IPerson item);
		/// <summary>
		/// Takes the two items, not their positions.
		/// </summary>
		[DispId(8)]
		void                   Exchange    (IPerson item1, IPerson item2);
        
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
		[DispId(4)]
		new IPerson       Append      ();
	}
}
