/*
 * Declares the COM-visible dual collection interface for IConsent items. Each ICDACollection
 * member is restated with `new` so that it is typed to IConsent and keeps its ComHelper.DispId.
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
    [Guid(InterfaceIds.IConsentCollection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IConsentCollection : ICDACollection, IEnumerable, IEnumerable<IConsent>
    {
        /// <summary>
        /// DispId 0 makes this indexer the collection's default member in COM.
        /// </summary>
        [DispId(0)]
        new IConsent this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        /// <summary>
        /// Takes an untyped argument and reports through its bool result whether an item was
        /// deleted.
        /// </summary>
        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(IConsent value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(IConsent value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(IConsent item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(IConsent item1, IConsent item2);

        /// <summary>
        /// COM clients request the _NewEnum dispatch id to enumerate the items.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        IConsent Append();
    }
}
