/*
 * A typed, COM-callable list of ISpecimenRole items. It offers indexed reads, Count, Add, Delete,
 * Clear, Contains, IndexOf, Exchange, and an Append that returns a new item. It can be enumerated
 * from both .NET and COM.
 */
namespace HL7SDK.Cda
{
    using System;
    using System.Xml.Schema;
    using System.Collections;
    using System.Collections.Generic;
    using System.Runtime.InteropServices;
    using System.Diagnostics.CodeAnalysis;
    using HL7SDK;

    #region Interface Section

    [ComVisible(true),
     Guid("092d92a4-6f57-4219-9b3a-f68d01efcb7a"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISpecimenRoleCollection : ICDACollection, IEnumerable<HL7SDK.Cda.ISpecimenRole>
    {
        #region Properties

        /// <summary>
        /// DispId 0 makes this indexer the default member, so late-bound callers can index the
        /// collection directly. IndexerName keeps its exposed name as Item.
        /// </summary>
        [DispId(0),
         System.Runtime.CompilerServices.IndexerName("Item")]
        HL7SDK.Cda.ISpecimenRole this[int index]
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
        /// The index parameter is typed object, so COM callers pass it as a variant.
        /// </summary>
        [DispId(2)]
        #pragma warning disable 108
        bool Delete(object index);
        #pragma warning restore 108

        [DispId(3)]
        void Add(HL7SDK.Cda.ISpecimenRole value );

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(HL7SDK.Cda.ISpecimenRole value );

        [DispId(7)]
        int IndexOf(HL7SDK.Cda.ISpecimenRole item );

        [DispId(8)]
        void Exchange(HL7SDK.Cda.ISpecimenRole item1,
            HL7SDK.Cda.ISpecimenRole item2 );

        /// <summary>
        /// DispId -4 is the standard COM enumerator slot, which lets For Each style loops in COM
        /// clients walk the items.
        /// </summary>
        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();

        #endregion
        
        #region Hidden creation method
        
        [DispId(4)]
        ISpecimenRole Append();

        #endregion

        #region Hidden methods

        #endregion

    }

    #endregion

}
