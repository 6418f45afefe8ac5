/*
 * Declares the dual COM collection of IIntendedRecipient items. Its typed members hide those of
 * ICDACollection and keep fixed dispatch ids.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("8a5bf498-766a-4756-9a0b-001c726d5840")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IIntendedRecipientCollection : ICDACollection, IEnumerable, IEnumerable<IIntendedRecipient>
{
    [DispId(0)]
    new IIntendedRecipient this[int index] { get; }

    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    [DispId(3)]
    void Add(IIntendedRecipient value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(IIntendedRecipient value);

    [DispId(7)]
    int IndexOf(IIntendedRecipient item);

    [DispId(8)]
    void Exchange(IIntendedRecipient item1, IIntendedRecipient item2);

    [DispId(-4)]
    new IEnumerator GetEnumerator();

    /// <summary>
    /// Append has DispId 4 although it is declared last, because dispatch ids come from the
    /// attribute, not from declaration order. Unlike Add, it takes no argument and returns an
    /// IIntendedRecipient.
    /// </summary>
    [DispId(4)]
    new IIntendedRecipient Append();
}
