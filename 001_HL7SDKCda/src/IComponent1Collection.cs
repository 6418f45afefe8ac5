/*
 * Declares the typed COM collection of IComponent1 values. The ICDACollection members keep their
 * DispIds 1, 2 and 5.
 */
namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Collections.Generic;
    
    [Guid("405f1063-c213-47fd-915d-0bc01bc3fc51")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent1Collection : ICDACollection, System.Collections.IEnumerable, IEnumerable<IComponent1>
    {
        [DispId(0)]
        new IComponent1 this[int index] {get;}
            
        [DispId(1)]
        new int Count {get;}

        /// <summary>
        /// Delete takes its index as object rather than int.
        /// </summary>
        [DispId(2)]
        new bool Delete(object index);

        /// <summary>
        /// Add receives an item from the caller, while Append, DispId 4, returns an IComponent1.
        /// </summary>
        [DispId(3)]
        void Add(IComponent1 value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(IComponent1 value);

        [DispId(7)]
        int IndexOf(IComponent1 item);

        [DispId(8)]
        void Exchange(IComponent1 item1, IComponent1 item2);

        /// <summary>
        /// DispId -4 lets COM For Each loops enumerate the collection.
        /// </summary>
        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(4)]
        IComponent1 Append();
    }
}
