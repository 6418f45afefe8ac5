/*
 * Declares the COM-visible IHXIT_CE data type interface, combining the coded fields from ICE and
 * ICD with a ValidTime interval. Its string code attributes are re-declared with new at fixed
 * dispatch IDs.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("e2abe422-76f4-494f-8aeb-f5f90d39807e")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IHXIT_CE : IHL73Object, ICDAObject, ICE, ICD, IANY, IDataTypeElement
	{
		[DispId(1001), Browsable(false)] new string Xml { get; }
		[DispId(1002), Browsable(false)] new bool Lazy { get; set; }
		[DispId(2000), Browsable(false)] new IHL73ObjectCollection ChildObjects { get; }

		[DispId(1000)] bool Equals([MarshalAs(UnmanagedType.IDispatch)] Object obj);

		/// <summary>
		/// ValidTime is typed IIVL_TS, the same as in IHXIT_PQ.
		/// </summary>
		IIVL_TS ValidTime { get; set; }
		IED OriginalText { get; set; }
		/// <summary>
		/// Qualifier and Translation are get-only collections: callers edit their contents and
		/// cannot swap them for other instances.
		/// </summary>
		ICRCollection Qualifier { get; }
		ICDCollection Translation { get; }
		new string Code { get; set; }
		new string CodeSystem { get; set; }
		new string CodeSystemName { get; set; }
		new string CodeSystemVersion { get; set; }
		new string DisplayName { get; set; }
		string NullFlavor { get; set; }
	}
}
