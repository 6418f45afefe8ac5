/*
 * Declares the dual COM collection of ILanguageCommunication items. Every member is pinned to a
 * dispatch id that late-bound clients call by number.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("4524d5af-cf7e-4be5-98df-e708387cd1f2")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface ILanguageCommunicationCollection : ICDACollection, IEnumerable, IEnumerable<ILanguageCommunication>
{
    /// <summary>
    /// The indexer is get-only, so items enter the collection through Add or Append, never by
    /// assigning to an index.
    /// </summary>
    [DispId(0)]
    new ILanguageCommunication this[int index] { get; }

    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    [DispId(3)]
    void Add(ILanguageCommunication value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(ILanguageCommunication value);

    [DispId(7)]
    int IndexOf(ILanguageCommunication item);

    [DispId(8)]
    void Exchange(ILanguageCommunication item1, ILanguageCommunication item2);

    [DispId(-4)]
    new IEnumerator GetEnumerator();

    [DispId(4)]
    new ILanguageCommunication Append();
}
