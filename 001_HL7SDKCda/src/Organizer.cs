using System;
using System.Collections;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{

	/// <summary>
	/// ClassCode here is the enum x_ActClassDocumentEntryOrganizer rather than a string. Only that
	/// enum's values can be assigned.
	/// </summary>
	[Guid("47c29b3b-0eaa-407c-819e-abe83a0a9e40")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IOrganizer : IHL73Object, ICDAObject, ICDAElement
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
		/// <summary>
		/// Collection members are get-only. Callers add to the returned collection instead of
		/// replacing it.
		/// </summary>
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
		IIICollection Id {
			get;
		}
		ICD Code {
			get;set;
		}
		ICS StatusCode {
			get;set;
		}
		IIVL_TS EffectiveTime {
			get;set;
		}
		ISubject Subject
		{
			get;set;
		}
		ISpecimenCollection Specimen {
			get;
		}
		IPerformer2Collection Performer {
			get;
		}
		IAuthorCollection Author {
			get;
		}
		IInformant12Collection Informant {
			get;
		}
		IParticipant2Collection Participant {
			get;
		}
		IReferenceCollection Reference {
			get;
		}
		IPreconditionCollection Precondition {
			get;
		}
		IComponent4Collection Component {
			get;
		}
		string NullFlavor
		{
			get;set;
		}
		/// <summary>
		/// An enum is a value type, and there is no matching Specified flag. This interface
		/// therefore cannot express an absent class code.
		/// </summary>
		x_ActClassDocumentEntryOrganizer ClassCode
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

	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("3b7519e3-5575-48a9-b6c6-c7e10036db5b")]
	[ComVisible(true)]
	public interface IOrganizerCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<IOrganizer>
	{
		[DispId(0)]
		new IOrganizer this[int index]
		{
			get;
		}
		[DispId(1)]
		new int Count
		{
			get;
		}
		[DispId(2)]
		new bool Delete(object index);
		[DispId(3)]
		new void Add(IOrganizer value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(IOrganizer value);
		[DispId(7)]
		new int IndexOf(IOrganizer item);
		[DispId(8)]
		new void Exchange(IOrganizer item1, IOrganizer item2);
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		[DispId(4)]
		new IOrganizer Append();
	}
}
