/*
 * Declares the COM dual collection interface over IReference items, with the same numbered members
 * as the other collection interfaces. An IEnumerable<IReference> base allows typed foreach loops
 * in .NET.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Runtime.InteropServices;

	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("9F5D4C8D-DA71-4619-8007-AD77DA704021")]
	public interface IReferenceCollection : HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IReference>
	{   
		[DispId(-4)]
		new IEnumerator GetEnumerator();


		[DispId(0), System.Runtime.CompilerServices.IndexerName("Item")]
		new HL7SDK.Cda.IReference this[int index]
		{
			get;
		}


		[DispId(1)]
		new int Count
		{
			get;
		}

		/// <summary>
		/// Delete takes object rather than IReference or int, so the argument type is left to the
		/// implementation, while Add and Contains are typed.
		/// </summary>
		[DispId(2)]
		bool Delete(object index);


		[DispId(3)]
		void Add(HL7SDK.Cda.IReference value);

		[DispId(4)]
		new HL7SDK.Cda.IReference Append();

		[DispId(5)]
		new void Clear();

		[DispId(6)]
		bool Contains(HL7SDK.Cda.IReference value);

		[DispId(7)]
		int IndexOf(HL7SDK.Cda.IReference item);

		[DispId(8)]
		void Exchange(HL7SDK.Cda.IReference item1, HL7SDK.Cda.IReference item2);

	};
}
