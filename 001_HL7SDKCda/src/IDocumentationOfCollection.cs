/*
 * Declares the COM-visible dual collection interface for IDocumentationOf items. Members inherited
 * from ICDACollection are restated with `new` so that they are typed to IDocumentationOf and carry
 * fixed ComHelper.DispId numbers for late-bound callers.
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
    [Guid(InterfaceIds.IDocumentationOfCollection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IDocumentationOfCollection : ICDACollection, IEnumerable, IEnumerable<IDocumentationOf>
    {
        /// <summary>
        /// DispId 0 makes this indexer the default member for COM automation.
        /// </summary>
        [DispId(0)]
        new IDocumentationOf this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        /// <summary>
        /// The argument is an untyped object, and the bool result reports whether an item was
        /// deleted.
        /// </summary>
        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(IDocumentationOf value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(IDocumentationOf value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(IDocumentationOf item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(IDocumentationOf item1, IDocumentationOf item2);

        /// <summary>
        /// The _NewEnum dispatch id is what COM for-each loops request.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        IDocumentationOf Append();
    }
}
