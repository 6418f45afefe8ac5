namespace HL7SDK.Cda
{
    using System;
    using System.Xml.Schema;
    using System.Collections;
    using System.Collections.Generic;
    using System.Runtime.InteropServices;
    using HL7SDK;

    #region Interface Section

    /// <summary>
    /// A typed, COM-callable list of IStrucDocTbody objects, exposed by IStrucDocTable as Tbody. It
    /// supports indexed reads, Count, Add, Delete, Clear, Contains, IndexOf, Exchange, an Append
    /// that creates a new body, and enumeration.
    /// </summary>
    [ComVisible(true),
     Guid("ff47e9bd-1896-42b0-9a4e-38b5fa173c5c"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocTbodyCollection : ICDACollection, IEnumerable<HL7SDK.Cda.IStrucDocTbody>
    {
        #region Properties

        /// <summary>
        /// The DispId 0 indexer is the default member, so late-bound callers can index the
        /// collection itself.
        /// </summary>
        [DispId(0),
         System.Runtime.CompilerServices.IndexerName("Item")]
        HL7SDK.Cda.IStrucDocTbody this[int index]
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
        /// The index is typed object, so COM passes it as a variant.
        /// </summary>
        [DispId(2)]
        #pragma warning disable 108
        bool Delete(object index);
        #pragma warning restore 108

        [DispId(3)]
        void Add(HL7SDK.Cda.IStrucDocTbody value );

        [DispId(5)]
        void Clear();

        [DispId(6)]
        bool Contains(HL7SDK.Cda.IStrucDocTbody value );

        [DispId(7)]
        int IndexOf(HL7SDK.Cda.IStrucDocTbody item );

        [DispId(8)]
        void Exchange(HL7SDK.Cda.IStrucDocTbody item1,
            HL7SDK.Cda.IStrucDocTbody item2 );

        /// <summary>
        /// DispId -4 is the COM enumerator slot used by For Each style loops in COM clients.
        /// </summary>
        [DispId(-4)]
        new System.Collections.IEnumerator GetEnumerator();

        #endregion
        
        #region Hidden creation method
        
        [DispId(4)]
        IStrucDocTbody Append();

        #endregion

        #region Hidden methods

        #endregion

    }

    #endregion

}
