/*
 * Declares the COM-visible typed collection of external acts. Each member is pinned to a fixed
 * dispatch ID so scripting clients can index, count, add, remove and enumerate items.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("0b887efc-1512-436f-a8f0-12ef743f5a66")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IExternalActCollection : ICDACollection, IEnumerable, IEnumerable<IExternalAct>
	{
		new IExternalAct this[int index] { [DispId(0)] get; }
		new int Count { [DispId(1)] get; }
		[DispId(2)] new bool Delete(Object index);
		[DispId(3)] void Add(IExternalAct value);
		[DispId(5)] new void Clear();
		[DispId(6)] bool Contains(IExternalAct value);
		[DispId(7)] int IndexOf(IExternalAct item);
		[DispId(8)] void Exchange(IExternalAct item1, IExternalAct item2);
		/// <summary>
		/// Dispatch ID -4 is the COM new-enum slot, which lets late-bound clients walk the
		/// collection with For Each.
		/// </summary>
		[DispId(-4)] new IEnumerator GetEnumerator();

		[DispId(4)] IExternalAct Append();
	}
}
