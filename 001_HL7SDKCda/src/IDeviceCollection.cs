/*
 * Declares the COM-visible dual collection interface for IDevice items. The `new` members hide the
 * ICDACollection versions so that their signatures use IDevice while each keeps a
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
    [Guid(InterfaceIds.IDeviceCollection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IDeviceCollection : ICDACollection, IEnumerable, IEnumerable<IDevice>
    {
        /// <summary>
        /// DispId 0 makes the indexer the default member for late-bound COM callers.
        /// </summary>
        [DispId(0)]
        new IDevice this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        /// <summary>
        /// Takes any object and returns a bool.
        /// </summary>
        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(IDevice value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(IDevice value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(IDevice item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(IDevice item1, IDevice item2);

        /// <summary>
        /// COM clients request the _NewEnum dispatch id to enumerate the devices.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        IDevice Append();
    }
}
