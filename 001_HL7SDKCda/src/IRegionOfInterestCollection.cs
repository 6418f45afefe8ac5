/*
 * Declares the COM dual collection interface over IRegionOfInterest items. It uses the same member
 * layout and DispIds 0 to 8 plus -4 as the other collection interfaces in this namespace.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Runtime.InteropServices;

	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("5DA86937-3FF8-400C-BEB1-4773DDC9C33E")]
	public interface IRegionOfInterestCollection : HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IRegionOfInterest>
	{   
		[DispId(-4)]
		new IEnumerator GetEnumerator();


		[DispId(0), System.Runtime.CompilerServices.IndexerName("Item")]
		new HL7SDK.Cda.IRegionOfInterest this[int index]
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
		void Add(HL7SDK.Cda.IRegionOfInterest value);

		[DispId(4)]
		new HL7SDK.Cda.IRegionOfInterest Append();

		[DispId(5)]
		new void Clear();

		[DispId(6)]
		bool Contains(HL7SDK.Cda.IRegionOfInterest value);

		[DispId(7)]
		int IndexOf(HL7SDK.Cda.IRegionOfInterest item);

		/// <summary>
		/// Exchange takes two items rather than two positions, typed IRegionOfInterest like Add,
		/// Contains and IndexOf; IndexOf alone returns an int position.
		/// </summary>
		[DispId(8)]
		void Exchange(HL7SDK.Cda.IRegionOfInterest item1, HL7SDK.Cda.IRegionOfInterest item2);

	};
}
