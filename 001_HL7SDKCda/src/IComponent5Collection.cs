/*
 * Declares the COM-visible dual collection interface for IComponent5 items. It redeclares the
 * ICDACollection members with `new` so that each one takes or returns IComponent5 and carries its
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
    [Guid(InterfaceIds.IComponent5Collection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent5Collection : ICDACollection, IEnumerable, IEnumerable<IComponent5>
    {
        /// <summary>
        /// The indexer has DispId 0, which makes it the default member for late-bound COM callers.
        /// </summary>
        [DispId(0)]
        new IComponent5 this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        /// <summary>
        /// The argument is typed as object, so a COM caller can pass any variant. The result
        /// reports success as a bool.
        /// </summary>
        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(IComponent5 value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(IComponent5 value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(IComponent5 item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(IComponent5 item1, IComponent5 item2);

        /// <summary>
        /// The _NewEnum dispatch id is what COM for-each loops request.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        IComponent5 Append();
    }
}
