/*
 * Adds only a settable NullFlavor string to the ICDAObject and IHL73Object members, and is exposed
 * to COM.
 */
using System;
using System.Xml.Serialization;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
    [Guid(InterfaceIds.IDataTypeElement)]
    [ComVisible(true)]
    public interface IDataTypeElement: ICDAObject, IHL73Object
    {
        string NullFlavor { get; set; }
    }
}
