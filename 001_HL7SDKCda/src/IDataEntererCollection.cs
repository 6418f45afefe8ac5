/*
 * Declares the COM-visible dual collection interface for IDataEnterer items. The ICDACollection
 * members are redeclared with `new` so that each is typed to IDataEnterer and keeps its
 * ComHelper.DispId.
 */
using System;
using System.Linq;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Xml.Serialization;
using HL7SDK;
using System.Xml.Schema;
namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.IDataEntererCollection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IDataEntererCollection : ICDACollection, IEnumerable, IEnumerable<IDataEnterer>
    {
        /// <summary>
        /// With DispId 0, this indexer is the default member that COM automation uses.
        /// </summary>
        [DispId(0)]
        new IDataEnterer this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        /// <summary>
        /// Accepts an untyped argument and returns a bool that reports the outcome.
        /// </summary>
        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(IDataEnterer value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(IDataEnterer value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(IDataEnterer item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(IDataEnterer item1, IDataEnterer item2);

        /// <summary>
        /// The _NewEnum dispatch id is what COM clients use for for-each enumeration.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        IDataEnterer Append();
    }
}
