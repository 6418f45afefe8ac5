/*
 * Declares the dual COM collection of IInformationRecipient items. Indexing, counting, adding,
 * searching, swapping and enumeration are each pinned to a fixed dispatch id.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("5a634a90-88ce-49f9-ab08-6450a4b525eb")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IInformationRecipientCollection : ICDACollection, IEnumerable, IEnumerable<IInformationRecipient>
{
    [DispId(0)]
    new IInformationRecipient this[int index] { get; }

    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    [DispId(3)]
    void Add(IInformationRecipient value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(IInformationRecipient value);

    [DispId(7)]
    int IndexOf(IInformationRecipient item);

    /// <summary>
    /// Exchange takes the two items themselves, not their positions. Its void return reports no
    /// outcome to the caller.
    /// </summary>
    [DispId(8)]
    void Exchange(IInformationRecipient item1, IInformationRecipient item2);

    [DispId(-4)]
    new IEnumerator GetEnumerator();

    [DispId(4)]
    new IInformationRecipient Append();
}
