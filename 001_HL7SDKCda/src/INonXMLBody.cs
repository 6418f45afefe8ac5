using System;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{
	/// <summary>
	/// CDA allows one body per document, so no collection interface is paired with this one.
	/// </summary>
	[Guid("9e115a53-c46c-4663-8ae7-d41ccf28dc36")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface INonXMLBody : IHL73Object, ICDAObject, ICDAElement
	{
		[DispId(1001)]
		[Browsable(false)]
		new string Xml
		{
			get;
		}
		[DispId(1002)]
		[Browsable(false)]
		new bool Lazy
		{
			get;
			set;
		}
		[DispId(2000)]
		[Browsable(false)]
		new IHL73ObjectCollection ChildObjects
		{
			get;
		}
		ICSCollection RealmCode {
			get;
		}
		IInfrastructureRoottypeId TypeId
		{
			get;set;
		}
		IIICollection TemplateId
		{
			get;
		}
		IED Text {
			get;set;
		}
		ICE ConfidentialityCode {
			get;set;
		}
		ICS LanguageCode {
			get;set;
		}
		string NullFlavor
		{
			get;set;
		}
		string ClassCode
		{
			get;set;
		}
		string MoodCode
		{
			get;set;
		}
		[DispId(1000)]
		new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
}
