/*
 * Declares the COM-visible dual collection interface for ICriterion items. Each ICDACollection
 * member is restated with `new` so that it is typed to ICriterion and keeps its ComHelper.DispId.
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
    [Guid(InterfaceIds.ICriterionCollection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICriterionCollection : ICDACollection, IEnumerable, IEnumerable<ICriterion>
    {
        /// <summary>
        /// DispId 0 makes the indexer the default member that late-bound COM callers use.
        /// </summary>
        [DispId(0)]
        new ICriterion this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        /// <summary>
        /// The argument is an untyped object, and the bool result reports the outcome.
        /// </summary>
        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(ICriterion value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(ICriterion value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(ICriterion item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(ICriterion item1, ICriterion item2);

        /// <summary>
        /// COM for-each loops look for the _NewEnum dispatch id.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        ICriterion Append();
    }
}
