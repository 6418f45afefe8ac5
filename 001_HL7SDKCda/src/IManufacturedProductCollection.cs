using System;
using System.Collections;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{
	/// <summary>
	/// Same DispId layout as every collection here: 0 indexer, 1 Count, 2 Delete, 3 Add, 4 Append,
	/// 5 Clear, 6 Contains, 7 IndexOf, 8 Exchange.
	/// </summary>
	[Guid("d041a595-cd12-4249-bf08-74cddb08d26f")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IManufacturedProductCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<IManufacturedProduct>
	{
		[DispId(0)]
		new IManufacturedProduct this[int index]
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
		new void Add(IManufacturedProduct value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(IManufacturedProduct value);
		[DispId(7)]
		new int IndexOf(IManufacturedProduct item);
		[DispId(8)]
		new void Exchange(IManufacturedProduct item1, IManufacturedProduct item2);
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		[DispId(4)]
		new IManufacturedProduct Append();
	}
}
