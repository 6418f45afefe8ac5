using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	/// <summary>
	/// Dual COM interface for a precondition. Criterion holds a single value, chosen from the
	/// ICriterion objects. TypeCode is a plain string, unlike the enum TypeCode of the performers,
	/// and its schema value is 'PRCN'.
	/// </summary>
	[ComVisible(true)]
	[Guid("29d1ec37-1191-4de8-8629-ffec2395a7b7")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IPrecondition: IHL73Object, ICDAObject, ICDAElement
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
    
    /// <summary>Element: Criterion to satisfy precondition</summary>
    /// <remarks>Required. Choice of ICriterion objects.</remarks>
    ICriterion Criterion{get; set;}
    
    
    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}

    /// <summary>Attribute: Type Code</summary>
    /// <maps>@typeCode</maps>
    /// <remarks>Fixed Value: 'PRCN' </remarks>     
    string TypeCode{get;set;}

		/// <summary>
		/// Marshalled as IDispatch; DispId 1000 is shared across the CDA interfaces.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of IPrecondition, used by IProcedure.Precondition.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("114e1e6d-33d6-41c8-a75e-9df2b177e833")]
	public interface IPreconditionCollection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPrecondition>
	{
		[DispId(0)]
		new IPrecondition       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		[DispId(2)]
    new bool               Delete      (object index);
		[DispId(3)]
		new void               Add         (IPrecondition value);
    
		/// <summary>
		/// The new modifier replaces ICDACollection.Clear, so COM clients bind to this slot.
		/// </summary>
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IPrecondition value);
		[DispId(7)]
		int                    IndexOf     (IPrecondition item);
		[DispId(8)]
		void                   Exchange    (IPrecondition item1, IPrecondition item2);
        
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
		/// <summary>
		/// Takes no argument and returns the new IPrecondition, so the collection supplies the
		/// item.
		/// </summary>
		[DispId(4)]
		new IPrecondition       Append      ();
	}
}
