/*
 * A typed, COM-callable list of IStrucDocCol items. It supports indexing, Count, Add, Delete,
 * Clear, Contains, IndexOf and Exchange, an Append creation method, and enumeration through both
 * the generic interface and the COM enumerator slot.
 */
namespace HL7SDK.Cda
{
    using System;
    using System.Xml.Schema;
    using System.Collections;
    using System.Collections.Generic;
    using System.Runtime.InteropServices;
    using HL7SDK;

    #region Interface Section

    [ComVisible(true),
     Guid("90e55ac2-bdbe-4fae-8ef3-14e77681c55c"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocColCollection : ICDACollection, IEnumerable<HL7SDK.Cda.IStrucDocCol>
    {
        #region Properties

        /// <summary>
        /// As the DispId 0 member this indexer is the collection's default, so script clients can
        /// write the index straight after the collection.
        /// </summary>
        [DispId(0),
         System.Runtime.CompilerServices.IndexerName("Item")]
        HL7SDK.Cda.IStrucDocCol this[int index]
        {
            get;

        }//property

        [DispId(1)]
        #pragma warning disable 108
        int Count { get; }
        #pragma warning restore 108
        #endregion

        #region Methods

        /// <summary>
        /// Delete takes its index as object, which COM marshals as a variant.
        /// </summary>
        [DispId(2)]
        #pragma warning disable 108
        bool Delete(object index);
        #pragma warning restore 108

        [DispId(3)]
        void Add(HL7SDK.Cda.IStrucDocCol value );

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(HL7SDK.Cda.IStrucDocCol value );

        [DispId(7)]
        int IndexOf(HL7SDK.Cda.IStrucDocCol item );

        [DispId(8)]
        void Exchange(HL7SDK.Cda.IStrucDocCol item1,
            HL7SDK.Cda.IStrucDocCol item2 );

        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();

        #endregion
        
        #region Hidden creation method
        
        /// <summary>
        /// Append is a creation method. It returns an IStrucDocCol and takes none, unlike Add,
        /// which takes an item the caller already holds.
        /// </summary>
        [DispId(4)]
        IStrucDocCol Append();

        #endregion

        #region Hidden methods

        #endregion

    }

    #endregion

}
