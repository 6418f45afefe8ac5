/*
 * Declares the COM dual collection interface over IRecordTarget items, with the same DispId layout
 * as the other collection interfaces. The enumerator sits at -4 and the default indexer at 0, then
 * Count, Delete, Add, Append, Clear, Contains, IndexOf and Exchange are numbered 1 to 8.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Runtime.InteropServices;

	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("CF4331BC-7F0B-45e4-AF99-FB1B8551AE33")]
	public interface IRecordTargetCollection : HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IRecordTarget>
	{   
		[DispId(-4)]
		new IEnumerator GetEnumerator();


		/// <summary>
		/// DispId 0 makes the Item indexer the default member for COM callers.
		/// </summary>
		[DispId(0), System.Runtime.CompilerServices.IndexerName("Item")]
		new HL7SDK.Cda.IRecordTarget this[int index]
		{
			get;
		}


		[DispId(1)]
		new int Count
		{
			get;
		}

		[DispId(2)]
		bool Delete(object index);


		[DispId(3)]
		void Add(HL7SDK.Cda.IRecordTarget value);

		[DispId(4)]
		new HL7SDK.Cda.IRecordTarget Append();

		[DispId(5)]
		new void Clear();

		[DispId(6)]
		bool Contains(HL7SDK.Cda.IRecordTarget value);

		[DispId(7)]
		int IndexOf(HL7SDK.Cda.IRecordTarget item);

		[DispId(8)]
		void Exchange(HL7SDK.Cda.IRecordTarget item1, HL7SDK.Cda.IRecordTarget item2);

	};
}
