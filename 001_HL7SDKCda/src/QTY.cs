using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	/// <summary>
	/// Dual COM interface for the base quantity type. It carries only NullFlavor and the serializer
	/// members, and IREAL derives from it.
	/// </summary>
	[ComVisible(true)]
	[Guid("56a003c9-f38c-4f7f-84ec-a3fc78fb01e7")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IQTY: IHL73Object, ICDAObject, IANY, IDataTypeElement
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

    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}

		/// <summary>
		/// Marshalled as IDispatch, so the argument must be an automation object.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of IQTY. No Append is declared, so DispId 4 is unused and items enter only
	/// through Add, for example an IREAL.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("ca94c2f0-0af1-4e2a-a2b8-c239bff87782")]
	public interface IQTYCollection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IQTY>
	{
		[DispId(0)]
		new IQTY       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		[DispId(2)]
    new bool               Delete      (object index);
		[DispId(3)]
		new void               Add         (IQTY value);
    
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IQTY value);
		[DispId(7)]
		int                    IndexOf     (IQTY item);
		[DispId(8)]
		void                   Exchange    (IQTY item1, IQTY item2);
        
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
	}
}
