/*
 * ISpecimenRole is a dual COM interface in the HL7SDK.Cda model. Its properties expose realm
 * codes, a type id, template and instance id collections, a playing entity, a null flavor and a
 * class code. The collection-valued members are get-only, so callers change them through the
 * collections they return and cannot replace them.
 */
namespace HL7SDK.Cda
{
    using System;
    using System.Xml;
    using System.Xml.Schema;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Diagnostics.CodeAnalysis;
    using HL7SDK;

    #region 12. Interface Section

    /// <summary>
    /// The fixed Guid is this interface's COM identity, so changing it breaks clients already bound
    /// to it. The dual type lets those clients call either through IDispatch or through the vtable.
    /// </summary>
    [ComVisible(true),
     Guid("51dd8dd3-abda-44a9-acea-0cd75a7178ee"),
     InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ISpecimenRole :
        IHL73Object,
        HL7SDK.Cda.ICDAObject,
        HL7SDK.Cda.ICDAElement
    {
        #region Properties

        [DispId(1001),
         Browsable(false)]
        new string Xml
        {
            get;
        }

        [DispId(1002),
         Browsable(false)]
        new bool Lazy
        {
            get;
            set;
        }

        [DispId(2000),
         Browsable(false)]
        new IHL73ObjectCollection ChildObjects
        {
            get;
        }

        ICSCollection RealmCode
        {
            get;

        }

        IInfrastructureRoottypeId TypeId
        {
            get;
            set;

        }

        IIICollection TemplateId
        {
            get;

        }

        IIICollection Id
        {
            get;

        }

        IPlayingEntity SpecimenPlayingEntity
        {
            get;
            set;

        }

        string NullFlavor
        {
            get;
            set;

        }

        RoleClassSpecimen ClassCode
        {
            get;
            set;

        }

        /// <summary>
        /// ClassCode is an enum and has no null, so this separate bool is its presence flag.
        /// </summary>
        bool ClassCodeSpecified
        {
            get;
            set;

        }

        #endregion 

        #region Methods

        [DispId(1000)]
        new bool Equals([MarshalAs(UnmanagedType.IDispatch)] object obj);

        #endregion

    }

    #endregion

}
