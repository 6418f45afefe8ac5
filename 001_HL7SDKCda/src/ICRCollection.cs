/*
 * Declares the typed COM collection of ICR values, which ICD and its derived interfaces expose as
 * Qualifier. The base collection DispIds are kept.
 */
namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Collections.Generic;
    
    [Guid("dffa695d-9db7-46e5-9d42-a1b26c2fc4cb")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICRCollection : ICDACollection, System.Collections.IEnumerable, IEnumerable<ICR>
    {
        /// <summary>
        /// DispId 0 makes this indexer the default member for COM callers.
        /// </summary>
        [DispId(0)]
        new ICR this[int index] {get;}
            
        [DispId(1)]
        new int Count {get;}

        [DispId(2)]
        new bool Delete(object index);

        [DispId(3)]
        void Add(ICR value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(ICR value);

        [DispId(7)]
        int IndexOf(ICR item);

        /// <summary>
        /// Exchange is given two items rather than two positions.
        /// </summary>
        [DispId(8)]
        void Exchange(ICR item1, ICR item2);

        /// <summary>
        /// DispId -4 exposes this enumerator to COM For Each loops.
        /// </summary>
        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(4)]
        ICR Append();
    }
}
