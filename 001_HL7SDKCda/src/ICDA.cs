/*
 * Defines the base interfaces the typed CDA interfaces build on: a small collection contract, an
 * empty element marker and the shared object contract. The typed interfaces repeat these members
 * under the same DispIds.
 */
using System.Runtime.InteropServices;

namespace HL7SDK.Cda
{
	#region ICDACollection
	[ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("7E7F752E-51BD-4F0A-B5C1-0AC0C0C7021B")]
	public interface ICDACollection : System.Collections.IEnumerable
	{
		[DispId(1)]
		int Count {get;}

		[DispId(2)]
		bool Delete(object index);

		[DispId(5)]
		void Clear();
	}
	#endregion
	#region ICDAElement
	/// <summary>
	/// Adds no members; it only marks an IHL73Object as a CDA element, which IComponent1 to
	/// IComponent3 inherit.
	/// </summary>
	[ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("107B750B-34A1-40DF-9A37-F05EF1FA8A04")]
	public interface ICDAElement : IHL73Object
	{
	}
	#endregion
	#region ICDAObject
	[ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
	[Guid("EDAF1C9F-2359-4FAA-B9AD-A8AC3213C861")]
	public interface ICDAObject : IHL73Object
	{
		[DispId(1002)]
		bool	Lazy { set; get; }

		[DispId(1001)]
		string Xml {get;}
		
		[DispId(1000)]
		bool	Equals([MarshalAs(UnmanagedType.IDispatch)]object obj);

		[DispId(2000)]
		IHL73ObjectCollection ChildObjects {get;}
	}
	#endregion
}
