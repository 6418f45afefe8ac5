using System;
using System.Collections;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{

	[Guid("02879129-2fd3-48cb-b29c-961dd0c1fbc3")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IObservationMedia : IHL73Object, ICDAObject, ICDAElement
	{
		/// <summary>
		/// Load and Save have no DispId, so the runtime assigns ids by position. Adding members
		/// above them changes those ids for late-bound callers. Both take object so scripts can
		/// pass any variant.
		/// </summary>
		void Load(object source);
		void Save(object destination);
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
		IIICollection Id {
			get;
		}
		ICS LanguageCode {
			get;set;
		}
		/// <summary>
		/// Value is a single IED here, unlike the IANY collection on IObservation, so one media
		/// object carries one piece of content.
		/// </summary>
		IED Value {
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
		IEntryRelationshipCollection EntryRelationship {
			get;
		}
		IReferenceCollection Reference {
			get;
		}
		IPreconditionCollection Precondition {
			get;
		}
		string XmlId
		{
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

	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("93019e28-aa65-4591-800b-f5e39510264a")]
	[ComVisible(true)]
	public interface IObservationMediaCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<IObservationMedia>
	{
		[DispId(0)]
		new IObservationMedia this[int index]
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
		new void Add(IObservationMedia value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(IObservationMedia value);
		[DispId(7)]
		new int IndexOf(IObservationMedia item);
		[DispId(8)]
		new void Exchange(IObservationMedia item1, IObservationMedia item2);
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		[DispId(4)]
		new IObservationMedia Append();
	}
}
