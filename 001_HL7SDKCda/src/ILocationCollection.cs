/*
 * Declares the dual COM collection of ILocation items, with fixed dispatch ids for indexed access,
 * editing, search, swap and enumeration.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("2d215bca-554f-47dd-a17a-4e5432eb87a2")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface ILocationCollection : ICDACollection, IEnumerable, IEnumerable<ILocation>
{
    [DispId(0)]
    new ILocation this[int index] { get; }

    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    [DispId(3)]
    void Add(ILocation value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(ILocation value);

    [DispId(7)]
    int IndexOf(ILocation item);

    /// <summary>
    /// Exchange receives two ILocation references rather than indexes, and its void result carries
    /// no success indicator.
    /// </summary>
    [DispId(8)]
    void Exchange(ILocation item1, ILocation item2);

    [DispId(-4)]
    new IEnumerator GetEnumerator();

    [DispId(4)]
    new ILocation Append();
}
