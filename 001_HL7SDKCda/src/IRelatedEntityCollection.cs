/*
 * Declares the COM dual collection interface over IRelatedEntity items. It gives COM clients
 * indexed, counted and enumerated access along with Add, Append, Delete, Clear, Contains, IndexOf
 * and Exchange.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Runtime.InteropServices;

	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("CDF3AB95-EF9D-4AB9-BBED-B3AE1E002104")]
	public interface IRelatedEntityCollection : HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IRelatedEntity>
	{   
		[DispId(-4)]
		new IEnumerator GetEnumerator();


		/// <summary>
		/// IndexerName("Item") names the indexer Item, which together with DispId 0 lets COM
		/// clients call it as the default Item member.
		/// </summary>
		[DispId(0), System.Runtime.CompilerServices.IndexerName("Item")]
		new HL7SDK.Cda.IRelatedEntity this[int index]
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
		void Add(HL7SDK.Cda.IRelatedEntity value);

		[DispId(4)]
		new HL7SDK.Cda.IRelatedEntity Append();

		[DispId(5)]
		new void Clear();

		[DispId(6)]
		bool Contains(HL7SDK.Cda.IRelatedEntity value);

		[DispId(7)]
		int IndexOf(HL7SDK.Cda.IRelatedEntity item);

		[DispId(8)]
		void Exchange(HL7SDK.Cda.IRelatedEntity item1, HL7SDK.Cda.IRelatedEntity item2);

	};
}
