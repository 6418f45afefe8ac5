/*
 * Declares the COM-visible typed collection of external procedures. Each operation sits at a fixed
 * dispatch ID so late-bound clients can call it by slot.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("8ea4e683-d214-4a11-8ccf-877fabbb74dc")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IExternalProcedureCollection : ICDACollection, IEnumerable, IEnumerable<IExternalProcedure>
	{
		/// <summary>
		/// Dispatch ID 0 makes the indexer the default member, letting COM clients index the
		/// collection without naming the property.
		/// </summary>
		new IExternalProcedure this[int index] { [DispId(0)] get; }
		new int Count { [DispId(1)] get; }
		[DispId(2)] new bool Delete(Object index);
		[DispId(3)] void Add(IExternalProcedure value);
		[DispId(5)] new void Clear();
		[DispId(6)] bool Contains(IExternalProcedure value);
		[DispId(7)] int IndexOf(IExternalProcedure item);
		[DispId(8)] void Exchange(IExternalProcedure item1, IExternalProcedure item2);
		[DispId(-4)] new IEnumerator GetEnumerator();

		[DispId(4)] IExternalProcedure Append();
	}
}
