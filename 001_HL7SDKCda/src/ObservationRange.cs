using System;
using System.Collections;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{

	[Guid("6e2a4598-2cd8-4d93-a079-4eb54cba45f8")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IObservationRange : IHL73Object, ICDAObject, ICDAElement
	{
		/// <summary>
		/// Value is declared before the re-declared members, so it takes the first slot. Moving it
		/// shifts every later slot for early-bound clients.
		/// </summary>
		IANY Value
		{
			get;set;
		}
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
		ICD Code {
			get;set;
		}
		IED Text {
			get;set;
		}
		/// <summary>
		/// InterpretationCode is a single ICE here, while IObservation holds a collection. Code
		/// copied between the two must adapt.
		/// </summary>
		ICE InterpretationCode {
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
		string MoodCode
		{
			get;set;
		}
		[DispId(1000)]
		new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}

	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("a83930b1-0bad-4798-a600-4738c7a13dd1")]
	[ComVisible(true)]
	public interface IObservationRangeCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<IObservationRange>
	{
		[DispId(0)]
		new IObservationRange this[int index]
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
		new void Add(IObservationRange value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(IObservationRange value);
		[DispId(7)]
		new int IndexOf(IObservationRange item);
		[DispId(8)]
		new void Exchange(IObservationRange item1, IObservationRange item2);
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		[DispId(4)]
		new IObservationRange Append();
	}
}
