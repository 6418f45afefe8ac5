/*
 * Declares the COM-visible dual collection interface for IConsumable items. The `new` members hide
 * their ICDACollection counterparts so that their signatures use IConsumable while each keeps a
 * ComHelper.DispId number.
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
    [Guid(InterfaceIds.IConsumableCollection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IConsumableCollection : ICDACollection, IEnumerable, IEnumerable<IConsumable>
    {
        /// <summary>
        /// With DispId 0, the indexer is the default member for late-bound COM callers.
        /// </summary>
        [DispId(0)]
        new IConsumable this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        /// <summary>
        /// Accepts any object as its argument and returns a bool.
        /// </summary>
        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(IConsumable value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(IConsumable value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(IConsumable item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(IConsumable item1, IConsumable item2);

        /// <summary>
        /// The _NewEnum dispatch id supports for-each enumeration from COM clients.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        IConsumable Append();
    }
}
