using System;
using System.Collections;
using System.ComponentModel;
using System.Xml;
using System.Runtime.InteropServices;

using HL7SDK;

namespace HL7SDK.Cda
{

	/// <summary>
	/// The widest element interface here. Collection members are get-only, and single-valued parts
	/// such as Code and Subject are replaced through their setters.
	/// </summary>
	[Guid("6a368bfe-d208-4d31-9e30-754f45aee158")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IObservation : IHL73Object, ICDAObject, ICDAElement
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
		IIICollection Id {
			get;
		}
		ICD Code {
			get;set;
		}
		IST DerivationExpr {
			get;set;
		}
		IED Text {
			get;set;
		}
		ICS StatusCode {
			get;set;
		}
		IIVL_TS EffectiveTime {
			get;set;
		}
		ICE PriorityCode {
			get;set;
		}
		IIVL_INT RepeatNumber {
			get;set;
		}
		ICS LanguageCode {
			get;set;
		}
		/// <summary>
		/// Value is a collection of IANY, so one observation can carry several results of different
		/// data types.
		/// </summary>
		IANYCollection Value {
			get;
		}
		ICECollection InterpretationCode {
			get;
		}
		ICECollection MethodCode {
			get;
		}
		ICDCollection TargetSiteCode {
			get;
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
		IReferenceRangeCollection ReferenceRange {
			get;
		}
		string NullFlavor
		{
			get;set;
		}
		string ClassCode
		{
			get;set;
		}
		/// <summary>
		/// MoodCode is a typed enum while ClassCode is a free string, so only the mood is
		/// restricted to fixed values at this interface.
		/// </summary>
		x_ActMoodDocumentObservation MoodCode
		{
			get;set;
		}
		/// <summary>
		/// A bool cannot be null, so NegationIndSpecified separates "false" from "not stated". A
		/// false negation needs Specified set to true to differ from absence.
		/// </summary>
		bool NegationInd
		{
			get;set;
		}
		bool NegationIndSpecified
		{
			get;set;
		}
		[DispId(1000)]
		new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}

	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("426d0f7d-f5b0-4e5b-9b1d-db59357ffbcd")]
	[ComVisible(true)]
	public interface IObservationCollection : ICDACollection, IEnumerable, System.Collections.Generic.IEnumerable<IObservation>
	{
		[DispId(0)]
		new IObservation this[int index]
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
		new void Add(IObservation value);
		[DispId(5)]
		new void Clear();
		[DispId(6)]
		new bool Contains(IObservation value);
		[DispId(7)]
		new int IndexOf(IObservation item);
		[DispId(8)]
		new void Exchange(IObservation item1, IObservation item2);
		[DispId(DispatchId.NewEnum)]
		new IEnumerator GetEnumerator();
		[DispId(4)]
		new IObservation Append();
	}
}
