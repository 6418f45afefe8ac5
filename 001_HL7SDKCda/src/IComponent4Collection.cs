/*
 * Declares the COM-visible dual collection interface for IComponent4 items. The `new` members hide
 * the same-named ICDACollection members so that they take and return IComponent4 and keep their
 * ComHelper.DispId numbers.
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
    [Guid(InterfaceIds.IComponent4Collection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent4Collection : ICDACollection, IEnumerable, IEnumerable<IComponent4>
    {
        /// <summary>
        /// With DispId 0 the indexer is the default member that late-bound COM callers reach.
        /// </summary>
        [DispId(0)]
        new IComponent4 this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(IComponent4 value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(IComponent4 value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(IComponent4 item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(IComponent4 item1, IComponent4 item2);

        /// <summary>
        /// The _NewEnum dispatch id lets COM clients enumerate the collection with for-each.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        /// <summary>
        /// Takes no argument and returns an IComponent4.
        /// </summary>
        [DispId((int)ComHelper.DispId.Append)]
        IComponent4 Append();
    }
}
