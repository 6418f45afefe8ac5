/*
 * Declares the dual COM collection of IMaintainedEntity items. Every member is bound to a fixed
 * dispatch id.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("0bb34925-9ff0-4e68-a6b7-e9a7b9242099")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IMaintainedEntityCollection : ICDACollection, IEnumerable, IEnumerable<IMaintainedEntity>
{
    [DispId(0)]
    new IMaintainedEntity this[int index] { get; }

    /// <summary>
    /// Count hides the inherited ICDACollection Count with new and is fixed at DispId 1, so
    /// late-bound calls by that number still reach it.
    /// </summary>
    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    [DispId(3)]
    void Add(IMaintainedEntity value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(IMaintainedEntity value);

    [DispId(7)]
    int IndexOf(IMaintainedEntity item);

    [DispId(8)]
    void Exchange(IMaintainedEntity item1, IMaintainedEntity item2);

    [DispId(-4)]
    new IEnumerator GetEnumerator();

    [DispId(4)]
    new IMaintainedEntity Append();
}
