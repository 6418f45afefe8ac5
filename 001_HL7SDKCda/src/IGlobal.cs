/*
 * Declares a COM-visible helper for making GUID strings, formatting the current time and
 * converting a TS string to a DateTime.
 */
using System;
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	[Guid("A5D7FD1C-4CFA-49AC-AF3A-E5ACBE71B28F")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[ComVisible(true)]
	public interface IGlobal
	{
		String CreateGuid();
		String NowToString();
		DateTime TSToDate(String ts);
	}
}
