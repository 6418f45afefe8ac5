/*
 * Declares the dual COM collection of IInformant12 items. It has the same members and dispatch ids
 * as the other collection interfaces in this namespace.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("3008b2f5-5da2-4376-88b5-667dfdea2ab1")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IInformant12Collection : ICDACollection, IEnumerable, IEnumerable<IInformant12>
{
    [DispId(0)]
    new IInformant12 this[int index] { get; }

    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    [DispId(3)]
    void Add(IInformant12 value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(IInformant12 value);

    [DispId(7)]
    int IndexOf(IInformant12 item);

    [DispId(8)]
    void Exchange(IInformant12 item1, IInformant12 item2);

    /// <summary>
    /// DispId -4 is the automation id for a new enumerator, which COM clients use to loop over the
    /// collection. This method hides the non-generic IEnumerable method.
    /// </summary>
    [DispId(-4)]
    new IEnumerator GetEnumerator();

    [DispId(4)]
    new IInformant12 Append();
}
