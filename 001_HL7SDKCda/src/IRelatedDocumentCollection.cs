/*
 * Declares the COM dual collection interface over IRelatedDocument items. Its members are numbered
 * like the other collection interfaces, so late-bound clients reach each member by the same
 * DispId.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Runtime.InteropServices;

	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("9F745D69-816E-49F8-8964-70E1ED71F00A")]
	public interface IRelatedDocumentCollection : HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IRelatedDocument>
	{   
		[DispId(-4)]
		new IEnumerator GetEnumerator();


		[DispId(0), System.Runtime.CompilerServices.IndexerName("Item")]
		new HL7SDK.Cda.IRelatedDocument this[int index]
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
		void Add(HL7SDK.Cda.IRelatedDocument value);

		/// <summary>
		/// Append and Clear are redeclared with new, so these versions, with Append returning
		/// IRelatedDocument, are the ones COM clients see on this interface.
		/// </summary>
		[DispId(4)]
		new HL7SDK.Cda.IRelatedDocument Append();

		[DispId(5)]
		new void Clear();

		[DispId(6)]
		bool Contains(HL7SDK.Cda.IRelatedDocument value);

		[DispId(7)]
		int IndexOf(HL7SDK.Cda.IRelatedDocument item);

		[DispId(8)]
		void Exchange(HL7SDK.Cda.IRelatedDocument item1, HL7SDK.Cda.IRelatedDocument item2);

	};
}
