/*
 * Declares the COM-visible typed collection of external observations. It maps indexing, counting,
 * editing and enumeration to fixed dispatch IDs for scripting clients.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("146ce815-e41d-49a2-861a-0f2968e88b8e")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IExternalObservationCollection : ICDACollection, IEnumerable, IEnumerable<IExternalObservation>
	{
		new IExternalObservation this[int index] { [DispId(0)] get; }
		new int Count { [DispId(1)] get; }
		[DispId(2)] new bool Delete(Object index);
		[DispId(3)] void Add(IExternalObservation value);
		[DispId(5)] new void Clear();
		[DispId(6)] bool Contains(IExternalObservation value);
		[DispId(7)] int IndexOf(IExternalObservation item);
		[DispId(8)] void Exchange(IExternalObservation item1, IExternalObservation item2);
		/// <summary>
		/// Dispatch ID -4 is the COM new-enum slot, so late-bound clients can iterate the
		/// observations with For Each.
		/// </summary>
		[DispId(-4)] new IEnumerator GetEnumerator();

		[DispId(4)] IExternalObservation Append();
	}
}
