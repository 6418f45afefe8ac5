/*
 * Declares the dual COM collection of IMO items, keeping the same members and dispatch ids as the
 * other collections here.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("20423b83-4b60-43b4-91bd-0a2ff3f00eff")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IMOCollection : ICDACollection, IEnumerable, IEnumerable<IMO>
{
    [DispId(0)]
    new IMO this[int index] { get; }

    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    /// <summary>
    /// Add is DispId 3 and takes an existing IMO. Append, DispId 4, produces one instead.
    /// </summary>
    [DispId(3)]
    void Add(IMO value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(IMO value);

    [DispId(7)]
    int IndexOf(IMO item);

    [DispId(8)]
    void Exchange(IMO item1, IMO item2);

    [DispId(-4)]
    new IEnumerator GetEnumerator();

    [DispId(4)]
    new IMO Append();
}
