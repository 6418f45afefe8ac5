using System;
using System.Collections;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{

	[Guid("5b0c2d84-18b4-46fa-939c-57c3ac67e9cf")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IMaterial : IHL73Object, ICDAObject, ICDAElement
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
		ICE Code {
			get;set;
		}
		IEN Name {
			get;set;
		}
		IST LotNumberText {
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
		/// <summary>
		/// The enum is a value type and cannot be null. DeterminerCodeSpecified tells whether it
		/// holds a real value, so keep the two in step when setting the code.
		/// </summary>
		EntityDeterminerDetermined DeterminerCode
		{
			get;set;
		}
		bool DeterminerCodeSpecified
		{
			get;set;
		}
		[DispId(1000)]
		new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}

	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("39a5953f-58b4-42d5-8a0e-0383353d2c98")]
	[ComVisible(true)]
	public interface IMaterialCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<IMaterial>
	{
		[DispId(0)]
		new IMaterial this[int index]
		{
			get;
		}
		[DispId(1)]
		new int Count
		{
			get;
		}
		/// <summary>
		/// Delete takes object rather than the element type, so late-bound callers pass a VARIANT.
		/// Which kinds it accepts is decided by the implementing class.
		/// </summary>
		[DispId(2)]
		new bool Delete(object index);
		[DispId(3)]
		new void Add(IMaterial value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(IMaterial value);
		[DispId(7)]
		new int IndexOf(IMaterial item);
		[DispId(8)]
		new void Exchange(IMaterial item1, IMaterial item2);
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		[DispId(4)]
		new IMaterial Append();
	}
}
