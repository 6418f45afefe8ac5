/*
 * Declares the COM-visible dual interface through which clients list, index, count, add, append,
 * remove and search IREAL items. Each member carries a fixed DispId so late-bound callers can
 * reach it by number.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Runtime.InteropServices;

	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("04A8B261-7A38-4b79-B2B5-CF26D29F6E3D")]
	public interface IREALCollection : HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IREAL>
	{   
		/// <summary>
		/// DispId -4 is the standard COM enumerator slot, so scripting For Each loops reach this
		/// method.
		/// </summary>
		[DispId(-4)]
		new IEnumerator GetEnumerator();


		[DispId(0), System.Runtime.CompilerServices.IndexerName("Item")]
		new HL7SDK.Cda.IREAL this[int index]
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
		void Add(HL7SDK.Cda.IREAL value);

		[DispId(4)]
		new HL7SDK.Cda.IREAL Append();

		[DispId(5)]
		new void Clear();

		[DispId(6)]
		bool Contains(HL7SDK.Cda.IREAL value);

		[DispId(7)]
		int IndexOf(HL7SDK.Cda.IREAL item);

		[DispId(8)]
		void Exchange(HL7SDK.Cda.IREAL item1, HL7SDK.Cda.IREAL item2);

	};
}
