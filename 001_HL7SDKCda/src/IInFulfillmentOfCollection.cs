/*
 * Declares a COM-visible dual collection of IInFulfillmentOf items. Every member has a fixed
 * dispatch id, and the typed members hide their ICDACollection counterparts with new.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("b79ea58e-a5d2-4fd8-9472-a8d43b98f100")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IInFulfillmentOfCollection : ICDACollection, IEnumerable, IEnumerable<IInFulfillmentOf>
{
    /// <summary>
    /// DispId 0 makes the indexer the default member. An automation caller can index the collection
    /// directly without naming a member.
    /// </summary>
    [DispId(0)]
    new IInFulfillmentOf this[int index] { get; }

    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    [DispId(3)]
    void Add(IInFulfillmentOf value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(IInFulfillmentOf value);

    [DispId(7)]
    int IndexOf(IInFulfillmentOf item);

    [DispId(8)]
    void Exchange(IInFulfillmentOf item1, IInFulfillmentOf item2);

    [DispId(-4)]
    new IEnumerator GetEnumerator();

    [DispId(4)]
    new IInFulfillmentOf Append();
}
