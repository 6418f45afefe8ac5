/*
 * Declares the COM-visible dual collection interface for ICustodian items. The `new` members hide
 * the ICDACollection versions so that callers get ICustodian-typed signatures, each with a fixed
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
    [Guid(InterfaceIds.ICustodianCollection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICustodianCollection : ICDACollection, IEnumerable, IEnumerable<ICustodian>
    {
        /// <summary>
        /// DispId 0 makes the indexer the default member for COM automation callers.
        /// </summary>
        [DispId(0)]
        new ICustodian this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        /// <summary>
        /// Takes any object as its argument and returns whether a deletion happened.
        /// </summary>
        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(ICustodian value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(ICustodian value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(ICustodian item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(ICustodian item1, ICustodian item2);

        /// <summary>
        /// The _NewEnum dispatch id is what lets COM clients enumerate the items.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        ICustodian Append();
    }
}
