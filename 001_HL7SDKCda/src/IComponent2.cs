/*
 * Declares the COM interface for a component carrying a document body. The body is exposed both as
 * an untyped Item and as AsStructuredBody and AsNonXMLBody. It also holds type and
 * context-conduction flags with their own Specified companions.
 */
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace HL7SDK.Cda
{
    [Guid("5c80f7be-3a60-4ca4-b3bc-54012ea20f24")]
    [ComVisible(true), InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface IComponent2 : ICDAObject, ICDAElement
    {
        /// <summary>
        /// Item is typed object and marshalled as IDispatch on get and set, so COM clients exchange
        /// it as an automation object.
        /// </summary>
        object Item
        {
            [return: MarshalAs(UnmanagedType.IDispatch)]
            get;
            [param: MarshalAs(UnmanagedType.IDispatch)]
            set;
        }
        [Browsable(false), DispId(1001)]
        new string Xml {get;}

        [Browsable(false), DispId(1002)]
        new bool Lazy { set; get; }
        [Browsable(false), DispId(2000)]
        new IHL73ObjectCollection ChildObjects {get;}
        ICSCollection RealmCode { get; }
        IInfrastructureRoottypeId TypeId { get; set; }
        IIICollection TemplateId { get; }
        IStructuredBody AsStructuredBody { get; set; }
        INonXMLBody AsNonXMLBody { get; set; }
        string NullFlavor { get; set; }
        ActRelationshipHasComponent TypeCode { get; set; }
        bool TypeCodeSpecified { get; set; }
        /// <summary>
        /// ContextConductionInd has its own Specified bool, just as TypeCode has TypeCodeSpecified.
        /// </summary>
        bool ContextConductionInd { get; set; }
        bool ContextConductionIndSpecified { get; set; }
        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)]object obj);
    }
}
