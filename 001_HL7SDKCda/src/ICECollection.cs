/*
 * Declares the typed COM collection of ICE values. Count, Delete and Clear keep DispIds 1, 2 and 5
 * from ICDACollection, so late-bound calls land on matching slots on any collection.
 */
namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Collections.Generic;

    [Guid("f23d9311-4171-49fa-bfdf-3ef2f0b95814")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICECollection : ICDACollection, System.Collections.IEnumerable, IEnumerable<ICE>
    {
        /// <summary>
        /// Default member, DispId 0, giving typed ICE access by position.
        /// </summary>
        [DispId(0)]
        new ICE this[int index] {get;}
            
        [DispId(1)]
        new int Count {get;}

        [DispId(2)]
        new bool Delete(object index);

        [DispId(3)]
        void Add(ICE value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(ICE value);

        [DispId(7)]
        int IndexOf(ICE item);

        [DispId(8)]
        void Exchange(ICE item1, ICE item2);

        /// <summary>
        /// The enumerator id -4 is what lets automation clients iterate this collection with For
        /// Each.
        /// </summary>
        [DispId(-4)]
        new IEnumerator GetEnumerator();

        [DispId(4)]
        ICE Append();
    }
}
