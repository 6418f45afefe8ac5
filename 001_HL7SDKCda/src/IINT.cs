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
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The data type INT represents integer numbers, which are exact numbers of the branch of
	/// real numbers that have a fractional part of zero and thus can be written without a decimal separator.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("0dccaed5-9056-4a16-b52f-8080e12e9485")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IINT : IHL73Object, ICDAObject, IQTY, IANY, IDataTypeElement
	{
		/// <summary>
		/// These four repeat base members so COM clients of this interface see them, because
		/// exported interfaces lose their .NET bases.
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
		/// Value is a 32-bit int, so integers past 2,147,483,647 or below -2,147,483,648 cannot be
		/// held.
		/// </summary>
		int Value { get; set; }
		IINT Init(
			int value) ;
		string NullFlavor { get; set; }
	}

	/// <summary>
	/// <div xmlns="http://www.w3.org/1999/xhtml"><p><b>Description</b><br/>The data type INT represents integer numbers, which are exact numbers of the branch of
	/// real numbers that have a fractional part of zero and thus can be written without a decimal separator.</p></div>
	/// </summary>
	[ComVisible(true)]
	[Guid("a8e8e253-484c-43d4-ab1e-dc673cae260b")] 
	[InterfaceType(ComInterfaceType.InterfaceIsDual)] 
	public interface IINTCollection : ICDACollection , IEnumerable<IINT>
	{
		/// <summary>
		/// DispId 0 makes the indexer the default member for script callers.
		/// </summary>
		[DispId(0)] 
		IINT this[
			int index]  { get; }
		[DispId(1)] 
		int Count { get; }
		[DispId(2)] 
		bool Delete(object index) ;
		[DispId(3)] 
		void Add(IINT value) ;
		[DispId(4)] 
		IINT Append() ;
		[DispId(5)] 
		void Clear() ;
		[DispId(6)] 
		bool Contains(IINT value) ;
		[DispId(7)] 
		int IndexOf(IINT item) ;
		[DispId(8)] 
		void Exchange(IINT item1, IINT item2) ;
		/// <summary>
		/// DispId -4 is the COM enumerator id that For Each relies on.
		/// </summary>
		[DispId(-4)] 
		IEnumerator GetEnumerator() ;
	}
}
