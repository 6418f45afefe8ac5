using System;
using System.Collections;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{

	/// <summary>
	/// An order carries only identifiers, a code and a priority, with no participant or
	/// relationship collections.
	/// </summary>
	[Guid("986f5045-aba9-4418-b2e1-2b229468dd87")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IOrder : IHL73Object, ICDAObject, ICDAElement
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
		ICE PriorityCode {
			get;set;
		}
		/// <summary>
		/// NullFlavor, ClassCode and MoodCode are plain strings. This interface checks no values,
		/// and any text passes through to the implementation.
		/// </summary>
		string NullFlavor
		{
			get;set;
		}
		string ClassCode
		{
			get;set;
		}
		string MoodCode
		{
			get;set;
		}
		[DispId(1000)]
		new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}

	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("1b791f50-4119-4877-909e-2731b7f61ee7")]
	[ComVisible(true)]
	public interface IOrderCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<IOrder>
	{
		[DispId(0)]
		new IOrder this[int index]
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
		new void Add(IOrder value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(IOrder value);
		[DispId(7)]
		new int IndexOf(IOrder item);
		[DispId(8)]
		new void Exchange(IOrder item1, IOrder item2);
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		[DispId(4)]
		new IOrder Append();
	}
}
