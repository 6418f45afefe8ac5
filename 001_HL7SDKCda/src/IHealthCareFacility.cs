namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Linq;
	using System.Collections;
	using System.Collections.Generic;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The base type for representing specific locations as entities
	/// with their own identity, such as building, rooms, etc.</p><p>This type is different from a HealthChartLocation, which is not an
	/// entity, describing only the intersection of a healthcare provider, a particular service, and a specific time interval.
	/// 	</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("49629d72-8d27-4db3-a17f-4a0f95ac49ba")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IHealthCareFacility : IHL73Object, ICDAObject, ICDAElement
	{
		/// <summary>
		/// Xml, Lazy, ChildObjects and Equals repeat base interface members because a COM-exported
		/// interface does not carry its .NET bases. Without them, COM clients holding this
		/// interface would not see these members. Their fixed dispatch ids match across every type
		/// here.
		/// </summary>
		[DispId(1001)] 
		[Browsable(false)]
		string Xml { get; }
		[DispId(1002)] 
		[Browsable(false)]
		bool Lazy { get; set; }
		[DispId(2000)] 
		[Browsable(false)]
		IHL73ObjectCollection ChildObjects { get; }
		/// <summary>
		/// The other object crosses COM as an IDispatch pointer, so late-bound callers can pass any
		/// automation object.
		/// </summary>
		[DispId(1000)] 
		bool Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj) ;
		/// <summary>
		/// These members have no DispId, so their dispatch ids and vtable slots follow declaration
		/// order. Add new members only at the end.
		/// </summary>
		ICSCollection RealmCode { get; }
		IInfrastructureRoottypeId TypeId { get; set; }
		IIICollection TemplateId { get; }
		IIICollection Id { get; }
		ICE Code { get; set; }
		IPlace Location { get; set; }
		IOrganization ServiceProviderOrganization { get; set; }
		string NullFlavor { get; set; }
		RoleClassServiceDeliveryLocation ClassCode { get; set; }
	}

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The base type for representing specific locations as entities
	/// with their own identity, such as building, rooms, etc.</p><p>This type is different from a HealthChartLocation, which is not an
	/// entity, describing only the intersection of a healthcare provider, a particular service, and a specific time interval.
	/// 	</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("39c83c91-c940-4203-9542-52da8335ff45")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IHealthCareFacilityCollection : ICDACollection , IEnumerable<IHealthCareFacility>
	{
		/// <summary>
		/// DispId 0 makes the indexer the default member, so script callers can write coll(i).
		/// </summary>
		[DispId(0)] 
		IHealthCareFacility this[
			int index]  { get; }
		[DispId(1)] 
		int Count { get; }
		[DispId(2)] 
		bool Delete(object index) ;
		[DispId(3)] 
		void Add(IHealthCareFacility value) ;
		[DispId(4)] 
		IHealthCareFacility Append() ;
		[DispId(5)] 
		void Clear() ;
		[DispId(6)] 
		bool Contains(IHealthCareFacility value) ;
		[DispId(7)] 
		int IndexOf(IHealthCareFacility item) ;
		[DispId(8)] 
		void Exchange(IHealthCareFacility item1, IHealthCareFacility item2) ;
		/// <summary>
		/// DispId -4 is the COM enumerator id that For Each loops in COM clients ask for.
		/// </summary>
		[DispId(-4)] 
		IEnumerator GetEnumerator() ;
	}
}
