/*
 * Declares the dual COM collection of ILabeledDrug items, following the same member layout and
 * dispatch ids as the sibling collections.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("dfc7fd3c-01b5-4212-8955-76a594a9948d")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface ILabeledDrugCollection : ICDACollection, IEnumerable, IEnumerable<ILabeledDrug>
{
    [DispId(0)]
    new ILabeledDrug this[int index] { get; }

    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    /// <summary>
    /// Add takes an existing ILabeledDrug and returns nothing. Append, under DispId 4, takes no
    /// argument and returns an ILabeledDrug.
    /// </summary>
    [DispId(3)]
    void Add(ILabeledDrug value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(ILabeledDrug value);

    [DispId(7)]
    int IndexOf(ILabeledDrug item);

    [DispId(8)]
    void Exchange(ILabeledDrug item1, ILabeledDrug item2);

    [DispId(-4)]
    new IEnumerator GetEnumerator();

    [DispId(4)]
    new ILabeledDrug Append();
}
