/*
 * Declares the COM-visible dual collection interface for ICustodianOrganization items. Members
 * inherited from ICDACollection are restated with `new` so that they use ICustodianOrganization
 * and each carries a ComHelper.DispId for late-bound calls.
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
    [Guid(InterfaceIds.ICustodianOrganizationCollection)]
    [ComVisible(true)]
    [InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ICustodianOrganizationCollection : ICDACollection, IEnumerable, IEnumerable<ICustodianOrganization>
    {
        /// <summary>
        /// DispId 0 makes the indexer the default member for late-bound COM callers.
        /// </summary>
        [DispId(0)]
        new ICustodianOrganization this[int index] { get; }

        [DispId((int)ComHelper.DispId.Count)]
        new int Count { get; }

        /// <summary>
        /// The argument is typed as object, so COM callers may pass any variant. The result is a
        /// bool.
        /// </summary>
        [DispId((int)ComHelper.DispId.Delete)]
        bool Delete(Object index);

        [DispId((int)ComHelper.DispId.Add)]
        void Add(ICustodianOrganization value);

        [DispId((int)ComHelper.DispId.Clear)]
        new void Clear();

        [DispId((int)ComHelper.DispId.Contains)]
        bool Contains(ICustodianOrganization value);

        [DispId((int)ComHelper.DispId.IndexOf)]
        new int IndexOf(ICustodianOrganization item);

        [DispId((int)ComHelper.DispId.Exchange)]
        new void Exchange(ICustodianOrganization item1, ICustodianOrganization item2);

        /// <summary>
        /// COM for-each loops request the _NewEnum dispatch id.
        /// </summary>
        [DispId((int)ComHelper.DispId._NewEnum)]
        new IEnumerator GetEnumerator();

        [DispId((int)ComHelper.DispId.Append)]
        ICustodianOrganization Append();
    }
}
