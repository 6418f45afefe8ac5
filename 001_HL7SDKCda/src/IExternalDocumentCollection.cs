/*
 * Declares the COM-visible typed collection of external documents. Indexing, counting, editing and
 * enumeration are pinned to fixed dispatch IDs for late-bound clients.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("13b023ee-8881-4ec8-9c0e-9d56d0eb73fa")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IExternalDocumentCollection : ICDACollection, IEnumerable, IEnumerable<IExternalDocument>
	{
		/// <summary>
		/// Dispatch ID 0 makes the indexer the default member, so COM clients can index the
		/// collection directly without naming the property.
		/// </summary>
		new IExternalDocument this[int index] { [DispId(0)] get; }
		new int Count { [DispId(1)] get; }
		[DispId(2)] new bool Delete(Object index);
		[DispId(3)] void Add(IExternalDocument value);
		[DispId(5)] new void Clear();
		[DispId(6)] bool Contains(IExternalDocument value);
		[DispId(7)] int IndexOf(IExternalDocument item);
		[DispId(8)] void Exchange(IExternalDocument item1, IExternalDocument item2);
		[DispId(-4)] new IEnumerator GetEnumerator();

		[DispId(4)] IExternalDocument Append();
	}
}
