/*
 * Declares the COM-visible typed collection of guardians. It pins indexing, counting, editing and
 * enumeration to fixed dispatch IDs for scripting clients.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("989db215-14f6-4103-96a3-2def0337a87f")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IGuardianCollection : ICDACollection, IEnumerable, IEnumerable<IGuardian>
	{
		new IGuardian this[int index] { [DispId(0)] get; }
		new int Count { [DispId(1)] get; }
		/// <summary>
		/// Delete takes its argument as Object, so a COM variant can be passed in, and it returns a
		/// bool.
		/// </summary>
		[DispId(2)] new bool Delete(Object index);
		[DispId(3)] void Add(IGuardian value);
		[DispId(5)] new void Clear();
		[DispId(6)] bool Contains(IGuardian value);
		[DispId(7)] int IndexOf(IGuardian item);
		[DispId(8)] void Exchange(IGuardian item1, IGuardian item2);
		[DispId(-4)] new IEnumerator GetEnumerator();

		[DispId(4)] IGuardian Append();
	}
}
