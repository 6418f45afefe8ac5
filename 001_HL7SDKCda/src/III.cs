namespace HL7SDK.Cda
{
	using System;
	using System.ComponentModel;
	using System.Collections;
	using System.Collections.Generic;
	using System.Xml;
	using System.Xml.Serialization;
	using Microsoft.VisualBasic;
	using System.Runtime.InteropServices;

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>This specification defines the II datatype to be a single identifier for any kind of thing or
	/// object in a standards compliant message. This specification defines all conformance rules that apply for identifiers of any
	/// type. It also defines semantics for the II as a whole, but it does not go into the semantics of its parts (OID, string,
	/// check digit, version number, etc.) because they can be, and are, used in many ways. For example, an identifier string can
	/// be a number according to some numbering scheme or an arbitrary number without any mathematical properties, a national
	/// person number or an arbitrary key value, etc. Therefore, the semantics of II and its parts (root, extension, version number,
	/// check digit) varies for the different usages of the data type. The usage of II has to be further specified in the message type
	/// specifying the use of the data type II.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("e85b7676-cf2d-4465-9267-365a9325fb8b")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface III : IHL73Object, ICDAObject, IANY, IDataTypeElement
	{
		/// <summary>
		/// These four repeat base members so that COM clients of this interface can reach them,
		/// because exported interfaces lose their .NET bases.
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
		[DispId(1000)] 
		bool Equals( [MarshalAs(UnmanagedType.IDispatch)] object obj) ;
		/// <summary>
		/// All three arguments are optional VARIANTs, so a COM caller may give only a root. It
		/// returns III rather than void, so the call can sit inside an expression.
		/// </summary>
		III Init(
			[Optional] object root,
			[Optional] object extension,
			[Optional] object assigningAuthorityName) ;
		/// <summary>
		/// Members without a DispId get ids and vtable slots from their order, so keep this order
		/// and append new members at the end.
		/// </summary>
		string Root { get; set; }
		string Extension { get; set; }
		string AssigningAuthorityName { get; set; }
		bool Displayable { get; set; }
		/// <summary>
		/// A bool always holds a value, so this separate flag pairs with Displayable to mark
		/// whether it counts as given.
		/// </summary>
		bool DisplayableSpecified { get; set; }
		string NullFlavor { get; set; }
	}

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>This specification defines the II datatype to be a single identifier for any kind of thing or
	/// object in a standards compliant message. This specification defines all conformance rules that apply for identifiers of any
	/// type. It also defines semantics for the II as a whole, but it does not go into the semantics of its parts (OID, string,
	/// check digit, version number, etc.) because they can be, and are, used in many ways. For example, an identifier string can
	/// be a number according to some numbering scheme or an arbitrary number without any mathematical properties, a national
	/// person number or an arbitrary key value, etc. Therefore, the semantics of II and its parts (root, extension, version number,
	/// check digit) varies for the different usages of the data type. The usage of II has to be further specified in the message type
	/// specifying the use of the data type II.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("0a237d75-fb1d-4f35-ab35-a4d3aa48499e")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IIICollection : ICDACollection , IEnumerable<III>
	{
		/// <summary>
		/// DispId 0 makes this the default member, letting script callers index the collection
		/// directly.
		/// </summary>
		[DispId(0)] 
		III this[
			int index]  { get; }
		[DispId(1)] 
		int Count { get; }
		/// <summary>
		/// The index is typed object, which crosses COM as a VARIANT, so the caller may pass
		/// whatever type it holds.
		/// </summary>
		[DispId(2)] 
		bool Delete(object index) ;
		[DispId(3)] 
		void Add(III value) ;
		[DispId(4)] 
		III Append() ;
		[DispId(5)] 
		void Clear() ;
		[DispId(6)] 
		bool Contains(III value) ;
		[DispId(7)] 
		int IndexOf(III item) ;
		[DispId(8)] 
		void Exchange(III item1, III item2) ;
		/// <summary>
		/// DispId -4 is the COM enumerator id used by For Each.
		/// </summary>
		[DispId(-4)] 
		IEnumerator GetEnumerator() ;
		/// <summary>
		/// Find takes a root string and returns a string, not an III. Keep DispId 11 stable so
		/// late-bound callers still resolve it.
		/// </summary>
		[DispId(11)] 
		string Find(
			string root) ;
	}
}
