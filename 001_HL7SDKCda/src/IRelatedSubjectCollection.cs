/*
 * Declares the COM dual collection interface over IRelatedSubject items. It has the same member
 * set and DispIds as the other collection interfaces, so late-bound code can treat them alike.
 */
namespace HL7SDK.Cda
{
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Runtime.InteropServices;

	[ComVisible(true)]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("9897142A-CA24-4611-9592-A50BDFC6E4FD")]
	public interface IRelatedSubjectCollection : HL7SDK.Cda.ICDACollection, System.Collections.IEnumerable, System.Collections.Generic.IEnumerable<HL7SDK.Cda.IRelatedSubject>
	{   
		[DispId(-4)]
		new IEnumerator GetEnumerator();


		[DispId(0), System.Runtime.CompilerServices.IndexerName("Item")]
		new HL7SDK.Cda.IRelatedSubject this[int index]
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
		void Add(HL7SDK.Cda.IRelatedSubject value);

		/// <summary>
		/// Append returns the IRelatedSubject it produces, while Add takes an existing
		/// IRelatedSubject and returns nothing.
		/// </summary>
		[DispId(4)]
		new HL7SDK.Cda.IRelatedSubject Append();

		[DispId(5)]
		new void Clear();

		[DispId(6)]
		bool Contains(HL7SDK.Cda.IRelatedSubject value);

		[DispId(7)]
		int IndexOf(HL7SDK.Cda.IRelatedSubject item);

		[DispId(8)]
		void Exchange(HL7SDK.Cda.IRelatedSubject item1, HL7SDK.Cda.IRelatedSubject item2);

	};
}
