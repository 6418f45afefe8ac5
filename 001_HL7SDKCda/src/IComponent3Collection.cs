/*
 * Declares the COM-visible dual interface for a typed collection of IComponent3 items, identified
 * by a Guid from InterfaceIds. Members inherited from ICDACollection are restated with `new` so
 * that each one has an IComponent3 signature and a fixed DispId taken from ComHelper.DispId.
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
    [Guid(InterfaceIds.IComponent3Collection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent3Collection : ICDACollection, IEnumerable, IEnumerable<IComponent3>
    {
        /// <summary>
        /// DispId 0 makes the indexer the default member, so a late-bound COM caller can index the
        /// collection directly.
        /// </summary>
        [DispId(0)]
        new IComponent3 this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(IComponent3 value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(IComponent3 value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(IComponent3 item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(IComponent3 item1, IComponent3 item2);

        /// <summary>
        /// COM clients look for the _NewEnum dispatch id when they run a for-each loop over the
        /// collection.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        IComponent3 Append();
        
        /// <summary>
        /// This member has no DispId attribute, so COM assigns its dispatch id automatically.
        /// </summary>
        IComponent3 FindBySectionId(string sectionId);
    }
}
