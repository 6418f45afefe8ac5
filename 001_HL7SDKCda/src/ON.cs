using System;
using System.Collections;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{

	/// <summary>
	/// ION also derives from IEN and IANY, so an organization name can be passed wherever an entity
	/// name or any data type is expected.
	/// </summary>
	[Guid("001f7e93-c895-4478-a9c4-963df8e6cd9c")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface ION : IHL73Object, ICDAObject, IEN, IANY, IDataTypeElement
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
		IENXPCollection Items {
			get;
		}
		IIVL_TS ValidTime
		{
			get;set;
		}
		string Text
		{
			get;set;
		}
		string Use
		{
			get;set;
		}
		string NullFlavor
		{
			get;set;
		}
		[DispId(1000)]
		new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}

	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("54ae3ddc-1b51-419a-baa8-cad3699e3502")]
	[ComVisible(true)]
	public interface IONCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<ION>
	{
		[DispId(0)]
		new ION this[int index]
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
		new void Add(ION value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(ION value);
		[DispId(7)]
		new int IndexOf(ION item);
		[DispId(8)]
		new void Exchange(ION item1, ION item2);
		/// <summary>
		/// Re-declared with new so COM and the non-generic IEnumerable see one enumerator. Generic
		/// enumeration still goes through IEnumerable&lt;ION&gt;.
		/// </summary>
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		[DispId(4)]
		new ION Append();
	}
}
