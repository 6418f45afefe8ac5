/*
 * Declares a quantity data type deriving from IQTY and IANY. Its decimal Value is read-only on the
 * interface and is supplied through Init, while Currency is a settable string.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("fd939f74-ba8f-4cca-855d-f182302a0107")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface IMO : IHL73Object, ICDAObject, IQTY, IANY, IDataTypeElement
{
    decimal Value { get; }

    /// <summary>
    /// Init is the only member here that accepts a Value, and it returns an IMO rather than void.
    /// </summary>
    IMO Init(decimal value);

    [DispId(1001)]
    [Browsable(false)]
    new string Xml { get; }

    [DispId(1002)]
    [Browsable(false)]
    new bool Lazy { get; set; }

    [DispId(2000)]
    [Browsable(false)]
    new IHL73ObjectCollection ChildObjects { get; }

    new string Currency { get; set; }

    new string NullFlavor { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
