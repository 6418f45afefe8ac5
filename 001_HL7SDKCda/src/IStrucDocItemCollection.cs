/*
 * A typed, COM-callable list of IStrucDocItem objects, used as the Item property of IStrucDocList.
 * It offers indexed access, search, swapping, deletion, clearing, an Append that yields a new
 * item, and enumeration.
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
     Guid("e20ed65f-d404-4528-a9b3-2535570fc367"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocItemCollection : ICDACollection, IEnumerable<HL7SDK.Cda.IStrucDocItem>
    {
        #region Properties

        /// <summary>
        /// The DispId 0 indexer is the default member, and IndexerName fixes its exposed name as
        /// Item.
        /// </summary>
        [DispId(0),
         System.Runtime.CompilerServices.IndexerName("Item")]
        HL7SDK.Cda.IStrucDocItem this[int index]
        {
            get;

        }//property

        [DispId(1)]
        #pragma warning disable 108
        int Count { get; }
        #pragma warning restore 108
        #endregion

        #region Methods

        [DispId(2)]
        #pragma warning disable 108
        bool Delete(object index);
        #pragma warning restore 108

        [DispId(3)]
        void Add(HL7SDK.Cda.IStrucDocItem value );

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(HL7SDK.Cda.IStrucDocItem value );

        [DispId(7)]
        int IndexOf(HL7SDK.Cda.IStrucDocItem item );

        /// <summary>
        /// Exchange takes the two items themselves, not their positions.
        /// </summary>
        [DispId(8)]
        void Exchange(HL7SDK.Cda.IStrucDocItem item1,
            HL7SDK.Cda.IStrucDocItem item2 );

        /// <summary>
        /// DispId -4 is the COM enumerator slot that lets COM clients loop over the entries.
        /// </summary>
        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();

        #endregion
        
        #region Hidden creation method
        
        [DispId(4)]
        IStrucDocItem Append();

        #endregion

        #region Hidden methods

        #endregion

    }

    #endregion

}
