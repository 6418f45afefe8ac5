using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	/// <summary>
	/// Dual COM interface for the CDA patientRole element. The Guid is the interface identity
	/// registered for COM clients, so it must not change. Members must keep their declared order,
	/// because early-bound callers reach them by vtable slot. ClassCode is a plain string whose
	/// schema value is 'PAT'.
	/// </summary>
	[ComVisible(true)]
	[Guid("9bcbd3eb-01ab-46b8-9c22-9a5bedd42bd4")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IPatientRole: IHL73Object, ICDAObject, ICDAElement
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
    /// <remarks>Yes. Collection Instance</remarks>
    IIICollection Id{ get; }
    
    /// <summary>Element: Address</summary>
    /// <remarks>Required. Collection Instance</remarks>
    IADCollection Addr{ get; }
    
    /// <summary>Element: Telephone</summary>
    /// <remarks>Required. Collection Instance</remarks>
    ITELCollection Telecom{ get; }
    
    /// <summary>Element: Patient</summary>
    IPatient Patient{get; set;}

    /// <summary>Element: Organization</summary>
    IOrganization ProviderOrganization{get; set;}
    
    
    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}

    /// <summary>Attribute: Class Code</summary>
    /// <maps>@classCode</maps>
    /// <remarks>Fix Value: 'PAT' </remarks>     
    string ClassCode{get;set;}

		/// <summary>
		/// The argument is marshalled as an IDispatch pointer, so COM callers pass another
		/// automation object. DispId 1000 is shared by every CDA interface in this set.
		/// </summary>
		[DispId(1000)]
		bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
    
  
	/// <summary>
	/// Typed collection of patient roles. The members marked new hide the untyped ones of
	/// ICDACollection, so COM clients get IPatientRole items.
	/// </summary>
	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("4036cc45-3089-4668-b593-363e39b4e61e")]
	public interface IPatientRoleCollection: ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<IPatientRole>
	{
		/// <summary>
		/// DispId 0 makes the indexer the default member, so script clients can write coll(i).
		/// </summary>
		[DispId(0)]
		new IPatientRole       this[int index]		{get;}
    [DispId(1)]
		new int                Count			      {get;}
		[DispId(2)]
    new bool               Delete      (object index);
		[DispId(3)]
		new void               Add         (IPatientRole value);
    
		[DispId(5)]
		new void               Clear       ();		
		[DispId(6)]
		bool                   Contains    (IPatientRole value);
		[DispId(7)]
		int                    IndexOf     (IPatientRole item);
		[DispId(8)]
		void                   Exchange    (IPatientRole item1, IPatientRole item2);
        
    /// <summary>
    /// DispId -4 is the enumerator slot that For Each looks up in VB and script clients.
    /// </summary>
    [DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
    
		[DispId(4)]
		new IPatientRole       Append      ();
	}
}
