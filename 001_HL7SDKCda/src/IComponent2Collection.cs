/*
 * Declares the typed COM collection of IComponent2 values. Count, Delete and Clear are restated
 * under the base DispIds.
 */
namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Collections.Generic;
    
    [Guid("49c85de7-ab9e-4585-8836-d09a389a06ee")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent2Collection : ICDACollection, System.Collections.IEnumerable, IEnumerable<IComponent2>
    {
        /// <summary>
        /// DispId 0 is the COM default member, so callers can index without naming the property.
        /// </summary>
        [DispId(0)]
        new IComponent2 this[int index] {get;}
            
        [DispId(1)]
        new int Count {get;}

        [DispId(2)]
        new bool Delete(object index);

        [DispId(3)]
        void Add(IComponent2 value);

        [DispId(5)]
        new void Clear();

        [DispId(6)]
        bool Contains(IComponent2 value);

        [DispId(7)]
        int IndexOf(IComponent2 item);

        /// <summary>
        /// Exchange works on two items, not on two positions.
        /// </summary>
        [DispId(8)]
        void Exchange(IComponent2 item1, IComponent2 item2);

        /// <summary>
        /// The enumerator carries DispId -4, which COM uses for For Each iteration.
        /// </summary>
        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(4)]
        IComponent2 Append();
    }
}
