/*
 * Exposes one language communication entry to COM. It holds a language code as ICS, mode and
 * proficiency codes as ICE and a preference indicator as IBL, on top of the header members
 * redeclared from its base interfaces.
 */
namespace HL7SDK.Cda;

using System.ComponentModel;

using System;
using System.Runtime.InteropServices;

[Guid("b778feb7-e1cd-42ae-9764-2561f2c26871")]
[InterfaceType(ComInterfaceType.InterfaceIsDual)]
[ComVisible(true)]
public interface ILanguageCommunication : IHL73Object, ICDAObject, ICDAElement
{
    [DispId(1001)]
    [Browsable(false)]
    new string Xml { get; }

    [DispId(1002)]
    [Browsable(false)]
    new bool Lazy { get; set; }

    [DispId(2000)]
    [Browsable(false)]
    new IHL73ObjectCollection ChildObjects { get; }

    new ICSCollection RealmCode { get; }

    new IInfrastructureRoottypeId TypeId { get; set; }

    new IIICollection TemplateId { get; }

    ICS LanguageCode { get; set; }

    ICE ModeCode { get; set; }

    ICE ProficiencyLevelCode { get; set; }

    /// <summary>
    /// PreferenceInd is an IBL object reference, not a bool, so unlike the bool flags on other
    /// interfaces here it can be null.
    /// </summary>
    IBL PreferenceInd { get; set; }

    new string NullFlavor { get; set; }

    [DispId(1000)]
    new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
}
