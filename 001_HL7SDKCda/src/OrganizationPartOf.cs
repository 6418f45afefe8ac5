using System;
using System.Collections;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{

	/// <summary>
	/// WholeOrganization points to an IOrganization, and IOrganization.AsOrganizationPartOf points
	/// back here. Both are settable, so a nesting chain can be built from either end.
	/// </summary>
	[Guid("23ddb4a9-59be-43eb-94d3-c7229c6c933a")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IOrganizationPartOf : IHL73Object, ICDAObject, ICDAElement
	{
		[DispId(1001)]
		[Browsable(false)]
		new string Xml
		{
			get;
		}
		[DispId(1002)]
		[Browsable(false)]
		new bool Lazy
		{
			get;
			set;
		}
		[DispId(2000)]
		[Browsable(false)]
		new IHL73ObjectCollection ChildObjects
		{
			get;
		}
		ICSCollection RealmCode {
			get;
		}
		IInfrastructureRoottypeId TypeId
		{
			get;set;
		}
		IIICollection TemplateId
		{
			get;
		}
		IIICollection Id {
			get;
		}
		ICE Code {
			get;set;
		}
		ICS StatusCode {
			get;set;
		}
		IIVL_TS EffectiveTime {
			get;set;
		}
		IOrganization WholeOrganization
		{
			get;set;
		}
		string NullFlavor
		{
			get;set;
		}
		string ClassCode
		{
			get;set;
		}
		[DispId(1000)]
		new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}

	/// <summary>
	/// DispId 0 makes the indexer the default member, so script clients can write coll(i) without
	/// naming the property.
	/// </summary>
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("24b884ff-123b-431e-9be8-b267de24d330")]
	[ComVisible(true)]
	public interface IOrganizationPartOfCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<IOrganizationPartOf>
	{
		[DispId(0)]
		new IOrganizationPartOf this[int index]
		{
			get;
		}
		[DispId(1)]
		new int Count
		{
			get;
		}
		[DispId(2)]
		new bool Delete(object index);
		[DispId(3)]
		new void Add(IOrganizationPartOf value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(IOrganizationPartOf value);
		[DispId(7)]
		new int IndexOf(IOrganizationPartOf item);
		[DispId(8)]
		new void Exchange(IOrganizationPartOf item1, IOrganizationPartOf item2);
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		/// <summary>
		/// Append is declared last but keeps DispId 4. Late-bound calls go by id and early-bound
		/// calls go by declaration order, so neither may change once clients are built.
		/// </summary>
		[DispId(4)]
		new IOrganizationPartOf Append();
	}
}
