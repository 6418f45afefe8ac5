using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	/// <summary>
	/// Dual COM interface for a product participation wrapping one ManufacturedProduct. TypeCode is
	/// a plain string whose schema value is 'PRD'. The Guid must stay fixed for registered COM
	/// clients.
	/// </summary>
	[ComVisible(true)]
	[Guid("73cf7e74-94a3-43bd-915a-90857c8a5b52")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IProduct: IHL73Object, ICDAObject, ICDAElement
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
    
    /// <summary>Element: Manufactured Product</summary>
    IManufacturedProduct ManufacturedProduct{get; set;}
    
    
    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}

    /// <summary>Attribute: Type Code</summary>
    /// <maps>@typeCode</maps>
    /// <remarks>Fixed Value: 'PRD' </remarks>     
    string TypeCode{get;set;}

		/// <summary>
		/// Marshalled as IDispatch; DispId 1000 matches the other CDA interfaces.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of IProduct. The new members hide the untyped ICDACollection members.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("7955f594-ca44-4d98-8f40-af6d7f8d9d6e")]
	public interface IProductCollection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IProduct>
	{
		/// <summary>
		/// DispId 0 makes the indexer the default member for late-bound callers.
		/// </summary>
		[DispId(0)]
		new IProduct       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		[DispId(2)]
    new bool               Delete      (object index);
		[DispId(3)]
		new void               Add         (IProduct value);
    
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IProduct value);
		[DispId(7)]
		int                    IndexOf     (IProduct item);
		[DispId(8)]
		void                   Exchange    (IProduct item1, IProduct item2);
        
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
		/// <summary>
		/// Returns a new IProduct supplied by the collection. Add instead takes one built by the
		/// caller.
		/// </summary>
		[DispId(4)]
		new IProduct       Append      ();
	}
}
