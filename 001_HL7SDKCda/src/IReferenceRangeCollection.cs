/*
 * Declares the COM dual collection interface over IReferenceRange items.
 * IEnumerable<IReferenceRange> gives typed iteration in .NET, while GetEnumerator at DispId -4
 * serves COM enumeration.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Runtime.InteropServices;

	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("C90D1CB4-D188-4268-A732-AF73369C10B5")]
	public interface IReferenceRangeCollection : HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IReferenceRange>
	{   
		[DispId(-4)]
		new IEnumerator GetEnumerator();


		[DispId(0), System.Runtime.CompilerServices.IndexerName("Item")]
		new HL7SDK.Cda.IReferenceRange this[int index]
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
		void Add(HL7SDK.Cda.IReferenceRange value);

		/// <summary>
		/// Append, unlike Add, takes no argument and returns an IReferenceRange, so the caller
		/// receives the item from the collection instead of supplying one.
		/// </summary>
		[DispId(4)]
		new HL7SDK.Cda.IReferenceRange Append();

		[DispId(5)]
		new void Clear();

		[DispId(6)]
		bool Contains(HL7SDK.Cda.IReferenceRange value);

		[DispId(7)]
		int IndexOf(HL7SDK.Cda.IReferenceRange item);

		[DispId(8)]
		void Exchange(HL7SDK.Cda.IReferenceRange item1, HL7SDK.Cda.IReferenceRange item2);

	};
}
