/*
 * Declares the dual COM collection of ILegalAuthenticator items. It has the shared collection
 * layout of this namespace, with typed members hiding the ICDACollection ones.
 */
namespace HL7SDK.Cda;

using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.InteropServices;

[Guid("5c6261c8-515b-4ddf-8f00-86b84214d228")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface ILegalAuthenticatorCollection : ICDACollection, IEnumerable, IEnumerable<ILegalAuthenticator>
{
    [DispId(0)]
    new ILegalAuthenticator this[int index] { get; }

    [DispId(1)]
    new int Count { get; }

    // Methods
    [DispId(2)]
    bool Delete(object index);

    [DispId(3)]
    void Add(ILegalAuthenticator value);

    [DispId(5)]
    void Clear();

    [DispId(6)]
    bool Contains(ILegalAuthenticator value);

    [DispId(7)]
    int IndexOf(ILegalAuthenticator item);

    [DispId(8)]
    void Exchange(ILegalAuthenticator item1, ILegalAuthenticator item2);

    /// <summary>
    /// DispId -4 marks the member COM uses to obtain an enumerator. Changing that id would stop
    /// automation loops from finding it.
    /// </summary>
    [DispId(-4)]
    new IEnumerator GetEnumerator();

    [DispId(4)]
    new ILegalAuthenticator Append();
}
