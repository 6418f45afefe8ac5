/*
 * Declares the COM-visible collection of ICD values. Count, Delete and Clear are restated under
 * their ICDACollection DispIds, and typed access, adding, searching and swapping are added.
 */
namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Collections.Generic;

    [Guid("887932bf-6403-417b-b949-4bc9973f5e40")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICDCollection : ICDACollection, System.Collections.IEnumerable, IEnumerable<ICD>
    {
        /// <summary>
        /// DispId 0 makes the indexer the COM default member, so a script client can write col(i)
        /// without naming it.
        /// </summary>
        [DispId(0)]
        new ICD this[int index] {get;}
            
        [DispId(1)]
        new int Count {get;}

        [DispId(2)]
        new bool Delete(object index);

        [DispId(3)]
        void Add(ICD value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(ICD value);

        [DispId(7)]
        int IndexOf(ICD item);

        [DispId(8)]
        void Exchange(ICD item1, ICD item2);

        /// <summary>
        /// DispId -4 is the COM enumerator id, which lets For Each loops in automation clients walk
        /// the items.
        /// </summary>
        [DispId(-4)]
        new IEnumerator GetEnumerator();

        [DispId(4)]
        ICD Append();
    }
}
