/*
 * An untyped collection used for mixed content, whose entries are read and added as object. It
 * exposes only indexing, Count, Delete, Add, Clear and enumeration, with no Contains, IndexOf,
 * Exchange or Append, unlike the typed collections.
 */
namespace HL7SDK.Cda
{
    using System;
    using System.Xml.Schema;
    using System.Collections;
    using System.Runtime.InteropServices;
    using HL7SDK;

    #region Interface Section

    [ComVisible(true),
     Guid("261E4907-499B-477E-982C-7485904BF208"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IStrucDocElementCollection : ICDACollection, IEnumerable
    {
        #region Properties

        [DispId(0),
         System.Runtime.CompilerServices.IndexerName("Item")]
        object this[int index]
        {
            get;

        }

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
        void Add(object item );

        [DispId(5)]
        void Clear();

        /// <summary>
        /// Enumeration here is non-generic only, so items arrive as object.
        /// </summary>
        [DispId(-4)]
        new IEnumerator GetEnumerator();

        #endregion

    }

    #endregion

}
