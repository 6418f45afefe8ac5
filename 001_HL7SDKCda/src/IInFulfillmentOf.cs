namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The InFulfillmentOf Act Relationship is used to indicate that one service or or action (e.g., a
	/// diagnostic procedure) fulfills the request of another action or service (order in a general way). The semantic of this relationship
	/// is narrowing -- with all criteria of the order but not all criteria of the request being applicable to the act.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("dc1e02fc-554f-40bc-a539-47bb906db7ba")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IInFulfillmentOf : IHL73Object, ICDAObject, ICDAElement
	{
		/// <summary>
		/// Repeated so COM clients of this interface see them directly.
		/// </summary>
		[DispId(1001)] 
		[Browsable(false)]
		string Xml { get; }
		[DispId(1002)] 
		[Browsable(false)]
		bool Lazy { get; set; }
		[DispId(2000)] 
		[Browsable(false)]
		IHL73ObjectCollection ChildObjects { get; }
		/// <summary>
		/// The other object crosses COM as an IDispatch pointer.
		/// </summary>
		[DispId(1000)] 
		bool Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj) ;
		ICSCollection RealmCode { get; }
		IInfrastructureRoottypeId TypeId { get; set; }
		IIICollection TemplateId { get; }
		/// <summary>
		/// Members without a DispId take ids and vtable slots from their order, so append new
		/// members at the end.
		/// </summary>
		IOrder Order { get; set; }
		string NullFlavor { get; set; }
		ActRelationshipFulfills TypeCode { get; set; }
		/// <summary>
		/// An enum always holds a value, so this flag separates a chosen TypeCode from the default
		/// one.
		/// </summary>
		bool TypeCodeSpecified { get; set; }
	}
}
