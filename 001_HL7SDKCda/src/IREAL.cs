using System.Runtime.InteropServices;
using HL7SDK.Runtime;
using System.ComponentModel;

namespace HL7SDK.Cda 
{
	/// <summary>
	/// Dual COM interface for a real-number quantity, derived from IQTY. Its Xml, Lazy,
	/// ChildObjects, NullFlavor and Equals redeclare same-named members of IQTY and hide them.
	/// </summary>
	[ComVisible(true)]
	[Guid("d134c730-ed9d-4035-83f6-5bd47f277de5")]
	[InterfaceType(ComInterfaceType.InterfaceIsDual)]
	public interface IREAL: IHL73Object, ICDAObject, IQTY, IANY, IDataTypeElement
	{    
    /// <summary>Serializer: Returns Xml serialized representation of the object</summary>
    [DispId(1001)]
    [Browsable(false)]
		string Xml{get; }
    
    /// <summary>Serializer: Indicates whether the serializer should read the object from stream fully or on demand when Child command are called.</summary>
    [DispId(1002)]
    [Browsable(false)]
    bool Lazy{get; set;}
        
    /// <summary>Serializer: Collection of all child objects</summary>
    [DispId(2000)]
    [Browsable(false)]
    IHL73ObjectCollection ChildObjects{get;}


	/// <summary>
	/// No DispId is given, so the interop layer assigns one from the member's position. Moving this
	/// member changes its dispatch ID.
	/// </summary>
	double Value{get;set;}

	/// <summary>
	/// Returns IREAL, so a call can be chained onto construction.
	/// </summary>
	IREAL Init(double value);

    /// <summary>Attribute: Null Flavour</summary>
    /// <type>Set of 13 enumerated values</type>
    /// <maps>@nullFlavor</maps>
    string NullFlavor{get;set;}
    /// <summary>
    /// Marshalled as IDispatch, as on the other CDA interfaces.
    /// </summary>
    [DispId(1000)]
    bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);
	}
}
