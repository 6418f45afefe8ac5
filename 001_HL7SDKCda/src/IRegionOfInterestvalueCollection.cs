/*
 * Declares the COM dual collection interface returned by IRegionOfInterest.Value. It holds
 * IRegionOfInterestvalue items with the shared DispId layout of the collection interfaces.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Runtime.InteropServices;

	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("CF2E0133-AECE-406C-B78A-977ACD557B74")]
	public interface IRegionOfInterestvalueCollection : HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IRegionOfInterestvalue>
	{   
		/// <summary>
		/// GetEnumerator is redeclared with new and returns the non-generic IEnumerator; the typed
		/// enumerator comes from the IEnumerable&lt;IRegionOfInterestvalue&gt; base.
		/// </summary>
		[DispId(-4)]
		new IEnumerator GetEnumerator();


		[DispId(0), System.Runtime.CompilerServices.IndexerName("Item")]
		new HL7SDK.Cda.IRegionOfInterestvalue this[int index]
		{
			get;
		}


		/// <summary>
		/// Count is redeclared on this interface so COM clients find it at DispId 1.
		/// </summary>
		[DispId(1)]
		new int Count
		{
			get;
		}

		[DispId(2)]
		bool Delete(object index);


		[DispId(3)]
		void Add(HL7SDK.Cda.IRegionOfInterestvalue value);

		[DispId(4)]
		new HL7SDK.Cda.IRegionOfInterestvalue Append();

		[DispId(5)]
		new void Clear();

		[DispId(6)]
		bool Contains(HL7SDK.Cda.IRegionOfInterestvalue value);

		[DispId(7)]
		int IndexOf(HL7SDK.Cda.IRegionOfInterestvalue item);

		[DispId(8)]
		void Exchange(HL7SDK.Cda.IRegionOfInterestvalue item1, HL7SDK.Cda.IRegionOfInterestvalue item2);

	};
}
