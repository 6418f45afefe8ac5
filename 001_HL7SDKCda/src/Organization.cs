using System;
using System.Collections;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{

	/// <summary>
	/// Dual COM interface for an organization. The GUID is its COM identity, so changing it breaks
	/// registered clients and exported type libraries.
	/// </summary>
	[Guid("0de09288-6503-43b9-9bad-767f7acad058")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IOrganization : IHL73Object, ICDAObject, ICDAElement
	{
		/// <summary>
		/// COM export does not carry inherited members onto a derived interface. They are
		/// re-declared with new so they can be called through this one, and the fixed DispIds 1000,
		/// 1001, 1002 and 2000 match every element interface here.
		/// </summary>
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
		IONCollection Name {
			get;
		}
		ITELCollection Telecom {
			get;
		}
		IADCollection Addr {
			get;
		}
		ICE StandardIndustryClassCode {
			get;set;
		}
		IOrganizationPartOf AsOrganizationPartOf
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
		string DeterminerCode
		{
			get;set;
		}
		/// <summary>
		/// The argument is marshaled as IDispatch, so script clients can pass any element for
		/// comparison.
		/// </summary>
		[DispId(1000)]
		new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}

	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("e9fb57ac-2d31-4ddd-97fb-2632f402e1e7")]
	[ComVisible(true)]
	public interface IOrganizationCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<IOrganization>
	{
		[DispId(0)]
		new IOrganization this[int index]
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
		new void Add(IOrganization value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(IOrganization value);
		[DispId(7)]
		new int IndexOf(IOrganization item);
		[DispId(8)]
		new void Exchange(IOrganization item1, IOrganization item2);
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		[DispId(4)]
		new IOrganization Append();
	}
}
