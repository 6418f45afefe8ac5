/*
 * Declares the typed COM collection of ICS values, which the component interfaces expose as
 * RealmCode. The ICDACollection DispIds are reused.
 */
namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;
    using System.Collections;
    using System.Collections.Generic;
    
    [Guid("405ed76a-bdcb-482b-b47b-43c55c14e877")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICSCollection : ICDACollection, System.Collections.IEnumerable, IEnumerable<ICS>
    {
        /// <summary>
        /// DispId 0 makes the indexer the default member, so col(i) works from script.
        /// </summary>
        [DispId(0)]
        new ICS this[int index] {get;}
            
        [DispId(1)]
        new int Count {get;}

        [DispId(2)]
        new bool Delete(object index);

        [DispId(3)]
        void Add(ICS value);

        [DispId(5)]
        new void Clear();

        /// <summary>
        /// Contains and IndexOf take an ICS item, so they search by item, not by position.
        /// </summary>
        [DispId(6)]
        bool Contains(ICS value);

        [DispId(7)]
        int IndexOf(ICS item);

        [DispId(8)]
        void Exchange(ICS item1, ICS item2);

        /// <summary>
        /// DispId -4 marks the enumerator COM clients use for For Each.
        /// </summary>
        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();

        [DispId(4)]
        ICS Append();
    }
}
