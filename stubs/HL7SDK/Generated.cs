// Stand-in for the vendor's HL7SDK CDA object model: the concrete classes behind the HL7SDK.Cda interfaces that the
// program creates or reaches (PridaLix's CdaHelper documents and what the tests read back). Each class holds what is
// set on it (children made on first use) and HL73Object writes it as CDA R2 XML; the members of an interface that the
// program does not reach throw NotSupportedException.
#pragma warning disable 0108, 0114
using System;
using System.Collections;
using System.Collections.Generic;

namespace HL7SDK.Cda
{
    public partial class AD : HL73Object, IAD
    {
        internal override Type Primary => typeof(IAD);
        internal override string Tag => "AD";
        public IADXPCollection Items => GetOrCreate<IADXPCollection>("Items", () => new ADXPCollection());
        public ISXCM_TSCollection UseablePeriod => throw new NotSupportedException();
        public string Text { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Use { get => throw new NotSupportedException(); set => SetValue("Use", value); }
        public bool IsNotOrdered { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool IsNotOrderedSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => SetValue("NullFlavor", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Items", "items", PropKind.Items, typeof(IADXPCollection)),
            new PropMeta("Use", "use", PropKind.Attr, typeof(string)),
            new PropMeta("NullFlavor", "nullFlavor", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class ADCollection : CdaCollection, IADCollection
    {
        public ADCollection() : base(typeof(IAD)) { }
        bool IADCollection.Delete(object index) => throw new NotSupportedException();
        void IADCollection.Add(IAD @value) => throw new NotSupportedException();
        void IADCollection.Clear() => throw new NotSupportedException();
        bool IADCollection.Contains(IAD @value) => throw new NotSupportedException();
        int IADCollection.IndexOf(IAD item) => throw new NotSupportedException();
        void IADCollection.Exchange(IAD item1, IAD item2) => throw new NotSupportedException();
        IEnumerator IADCollection.GetEnumerator() => throw new NotSupportedException();
        IAD IADCollection.Append() { var item = new AD(); AddItem(item); return item; }
        IAD IADCollection.this[int index] => throw new NotSupportedException();
        int IADCollection.Count => throw new NotSupportedException();
        IEnumerator<IAD> IEnumerable<IAD>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class ADXPCollection : CdaCollection, IADXPCollection
    {
        public ADXPCollection() : base(typeof(IADXP)) { }
        bool IADXPCollection.Delete(object index) => throw new NotSupportedException();
        void IADXPCollection.Add(IADXP @value) => AddItem(@value);
        void IADXPCollection.Clear() => throw new NotSupportedException();
        bool IADXPCollection.Contains(IADXP @value) => throw new NotSupportedException();
        int IADXPCollection.IndexOf(IADXP item) => throw new NotSupportedException();
        void IADXPCollection.Exchange(IADXP item1, IADXP item2) => throw new NotSupportedException();
        IEnumerator IADXPCollection.GetEnumerator() => throw new NotSupportedException();
        IADXP IADXPCollection.Append() => throw new NotSupportedException();
        IADXP IADXPCollection.this[int index] => throw new NotSupportedException();
        int IADXPCollection.Count => throw new NotSupportedException();
        IEnumerator<IADXP> IEnumerable<IADXP>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class ANYCollection : CdaCollection, IANYCollection
    {
        public ANYCollection() : base(typeof(IANY)) { }
        bool IANYCollection.Delete(object index) => throw new NotSupportedException();
        void IANYCollection.Add(IANY @value) => AddItem(@value);
        void IANYCollection.Clear() => throw new NotSupportedException();
        bool IANYCollection.Contains(IANY @value) => throw new NotSupportedException();
        int IANYCollection.IndexOf(IANY item) => throw new NotSupportedException();
        void IANYCollection.Exchange(IANY item1, IANY item2) => throw new NotSupportedException();
        IEnumerator IANYCollection.GetEnumerator() => throw new NotSupportedException();
        IANY IANYCollection.this[int index] => throw new NotSupportedException();
        int IANYCollection.Count => throw new NotSupportedException();
        IEnumerator<IANY> IEnumerable<IANY>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class Act : HL73Object, IAct
    {
        internal override Type Primary => typeof(IAct);
        internal override string Tag => "Act";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => GetOrCreate<IIICollection>("TemplateId", () => new IICollection());
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ICD Code { get => GetOrCreate<ICD>("Code", () => new CD()); set => throw new NotSupportedException(); }
        public IED Text { get => GetOrCreate<IED>("Text", () => new ED()); set => throw new NotSupportedException(); }
        public IED OriginalText { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICS StatusCode { get => GetOrCreate<ICS>("StatusCode", () => new CS()); set => throw new NotSupportedException(); }
        public IIVL_TS EffectiveTime { get => GetOrCreate<IIVL_TS>("EffectiveTime", () => new IVL_TS()); set => throw new NotSupportedException(); }
        public ICE PriorityCode { get => GetOrCreate<ICE>("PriorityCode", () => new CE()); set => throw new NotSupportedException(); }
        public ICS LanguageCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISubject Subject { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISpecimenCollection Specimen => throw new NotSupportedException();
        public IPerformer2Collection Performer => throw new NotSupportedException();
        public IAuthorCollection Author => throw new NotSupportedException();
        public IInformant12Collection Informant => throw new NotSupportedException();
        public IParticipant2Collection Participant => throw new NotSupportedException();
        public IEntryRelationshipCollection EntryRelationship => GetOrCreate<IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection());
        public IReferenceCollection Reference => throw new NotSupportedException();
        public IPreconditionCollection Precondition => throw new NotSupportedException();
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public x_ActClassDocumentEntryAct ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public x_DocumentActMood MoodCode { get => throw new NotSupportedException(); set => SetValue("MoodCode", value); }
        public bool NegationInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool NegationIndSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("TemplateId", "templateId", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICD)),
            new PropMeta("Text", "text", PropKind.Elem, typeof(IED)),
            new PropMeta("StatusCode", "statusCode", PropKind.Elem, typeof(ICS)),
            new PropMeta("EffectiveTime", "effectiveTime", PropKind.Elem, typeof(IIVL_TS)),
            new PropMeta("PriorityCode", "priorityCode", PropKind.Elem, typeof(ICE)),
            new PropMeta("EntryRelationship", "entryRelationship", PropKind.Elem, typeof(IEntryRelationshipCollection)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(x_ActClassDocumentEntryAct)),
            new PropMeta("MoodCode", "moodCode", PropKind.Attr, typeof(x_DocumentActMood)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class AssignedAuthor : HL73Object, IAssignedAuthor
    {
        internal override Type Primary => typeof(IAssignedAuthor);
        internal override string Tag => "AssignedAuthor";
        public object Item { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ICE Code { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IADCollection Addr => throw new NotSupportedException();
        public ITELCollection Telecom => GetOrCreate<ITELCollection>("Telecom", () => new TELCollection());
        public IPerson AsPerson { get => GetOrCreate<IPerson>("AsPerson", () => new Person()); set => throw new NotSupportedException(); }
        public IAuthoringDevice AsAuthoringDevice { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IOrganization RepresentedOrganization { get => GetOrCreate<IOrganization>("RepresentedOrganization", () => new Organization()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Telecom", "telecom", PropKind.Elem, typeof(ITELCollection)),
            new PropMeta("AsPerson", "assignedPerson", PropKind.Elem, typeof(IPerson)),
            new PropMeta("RepresentedOrganization", "representedOrganization", PropKind.Elem, typeof(IOrganization)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class AssignedCustodian : HL73Object, IAssignedCustodian
    {
        internal override Type Primary => typeof(IAssignedCustodian);
        internal override string Tag => "AssignedCustodian";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public ICustodianOrganization RepresentedCustodianOrganization { get => GetOrCreate<ICustodianOrganization>("RepresentedCustodianOrganization", () => new CustodianOrganization()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("RepresentedCustodianOrganization", "representedCustodianOrganization", PropKind.Elem, typeof(ICustodianOrganization)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class AssignedEntity : HL73Object, IAssignedEntity
    {
        internal override Type Primary => typeof(IAssignedEntity);
        internal override string Tag => "AssignedEntity";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ICE Code { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IADCollection Addr => throw new NotSupportedException();
        public ITELCollection Telecom => throw new NotSupportedException();
        public IPerson AssignedPerson { get => GetOrCreate<IPerson>("AssignedPerson", () => new Person()); set => throw new NotSupportedException(); }
        public IOrganization RepresentedOrganization { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("AssignedPerson", "assignedPerson", PropKind.Elem, typeof(IPerson)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class AssociatedEntity : HL73Object, IAssociatedEntity
    {
        internal override Type Primary => typeof(IAssociatedEntity);
        internal override string Tag => "AssociatedEntity";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => throw new NotSupportedException();
        public ICE Code { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IADCollection Addr => throw new NotSupportedException();
        public ITELCollection Telecom => throw new NotSupportedException();
        public IPerson AssociatedPerson { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IOrganization ScopingOrganization { get => GetOrCreate<IOrganization>("ScopingOrganization", () => new Organization()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("ScopingOrganization", "scopingOrganization", PropKind.Elem, typeof(IOrganization)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Author : HL73Object, IAuthor
    {
        internal override Type Primary => typeof(IAuthor);
        internal override string Tag => "Author";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public ICE FunctionCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITS Time { get => GetOrCreate<ITS>("Time", () => new TS()); set => throw new NotSupportedException(); }
        public IAssignedAuthor AssignedAuthor { get => GetOrCreate<IAssignedAuthor>("AssignedAuthor", () => new AssignedAuthor()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string TypeCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ContextControlCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Time", "time", PropKind.Elem, typeof(ITS)),
            new PropMeta("AssignedAuthor", "assignedAuthor", PropKind.Elem, typeof(IAssignedAuthor)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class AuthorCollection : CdaCollection, IAuthorCollection
    {
        public AuthorCollection() : base(typeof(IAuthor)) { }
        bool IAuthorCollection.Delete(object index) => throw new NotSupportedException();
        void IAuthorCollection.Add(IAuthor @value) => throw new NotSupportedException();
        void IAuthorCollection.Clear() => throw new NotSupportedException();
        bool IAuthorCollection.Contains(IAuthor @value) => throw new NotSupportedException();
        int IAuthorCollection.IndexOf(IAuthor item) => throw new NotSupportedException();
        void IAuthorCollection.Exchange(IAuthor item1, IAuthor item2) => throw new NotSupportedException();
        IEnumerator IAuthorCollection.GetEnumerator() => throw new NotSupportedException();
        IAuthor IAuthorCollection.Append() { var item = new Author(); AddItem(item); return item; }
        IAuthor IAuthorCollection.this[int index] => throw new NotSupportedException();
        int IAuthorCollection.Count => throw new NotSupportedException();
        IEnumerator<IAuthor> IEnumerable<IAuthor>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class BL : HL73Object, IBL
    {
        internal override Type Primary => typeof(IBL);
        internal override string Tag => "BL";
        public bool Value { get => throw new NotSupportedException(); set => SetValue("Value", value); }
        public bool ValueSpecified { get => throw new NotSupportedException(); set => SetValue("ValueSpecified", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IBL Init(bool @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Value", "value", PropKind.Attr, typeof(bool)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Birthplace : HL73Object, IBirthplace
    {
        internal override Type Primary => typeof(IBirthplace);
        internal override string Tag => "Birthplace";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IPlace Place { get => GetOrCreate<IPlace>("Place", () => new Place()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Place", "place", PropKind.Elem, typeof(IPlace)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class CD : HL73Object, ICD
    {
        internal override Type Primary => typeof(ICD);
        internal override string Tag => "CD";
        public IED OriginalText { get => GetOrCreate<IED>("OriginalText", () => new ED()); set => throw new NotSupportedException(); }
        public ICRCollection Qualifier => GetOrCreate<ICRCollection>("Qualifier", () => new CRCollection());
        public ICDCollection Translation => throw new NotSupportedException();
        public string Code { get => throw new NotSupportedException(); set => SetValue("Code", value); }
        public string CodeSystem { get => throw new NotSupportedException(); set => SetValue("CodeSystem", value); }
        public string CodeSystemName { get => throw new NotSupportedException(); set => SetValue("CodeSystemName", value); }
        public string CodeSystemVersion { get => throw new NotSupportedException(); set => SetValue("CodeSystemVersion", value); }
        public string DisplayName { get => throw new NotSupportedException(); set => SetValue("DisplayName", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => SetValue("NullFlavor", value); }
        public ICD Init(object code, object codeSystem, object codeSystemName, object displayName) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("OriginalText", "originalText", PropKind.Elem, typeof(IED)),
            new PropMeta("Qualifier", "qualifier", PropKind.Elem, typeof(ICRCollection)),
            new PropMeta("Code", "code", PropKind.Attr, typeof(string)),
            new PropMeta("CodeSystem", "codeSystem", PropKind.Attr, typeof(string)),
            new PropMeta("CodeSystemName", "codeSystemName", PropKind.Attr, typeof(string)),
            new PropMeta("CodeSystemVersion", "codeSystemVersion", PropKind.Attr, typeof(string)),
            new PropMeta("DisplayName", "displayName", PropKind.Attr, typeof(string)),
            new PropMeta("NullFlavor", "nullFlavor", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class CDCollection : CdaCollection, ICDCollection
    {
        public CDCollection() : base(typeof(ICD)) { }
        bool ICDCollection.Delete(object index) => throw new NotSupportedException();
        void ICDCollection.Add(ICD @value) => throw new NotSupportedException();
        void ICDCollection.Clear() => throw new NotSupportedException();
        bool ICDCollection.Contains(ICD @value) => throw new NotSupportedException();
        int ICDCollection.IndexOf(ICD item) => throw new NotSupportedException();
        void ICDCollection.Exchange(ICD item1, ICD item2) => throw new NotSupportedException();
        IEnumerator ICDCollection.GetEnumerator() => throw new NotSupportedException();
        ICD ICDCollection.Append() { var item = new CD(); AddItem(item); return item; }
        ICD ICDCollection.this[int index] => throw new NotSupportedException();
        int ICDCollection.Count => throw new NotSupportedException();
        IEnumerator<ICD> IEnumerable<ICD>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class CE : HL73Object, ICE
    {
        internal override Type Primary => typeof(ICE);
        internal override string Tag => "CE";
        public IED OriginalText { get => GetOrCreate<IED>("OriginalText", () => new ED()); set => throw new NotSupportedException(); }
        public ICRCollection Qualifier => GetOrCreate<ICRCollection>("Qualifier", () => new CRCollection());
        public ICDCollection Translation => GetOrCreate<ICDCollection>("Translation", () => new CDCollection());
        public string Code { get => throw new NotSupportedException(); set => SetValue("Code", value); }
        public string CodeSystem { get => throw new NotSupportedException(); set => SetValue("CodeSystem", value); }
        public string CodeSystemName { get => throw new NotSupportedException(); set => SetValue("CodeSystemName", value); }
        public string CodeSystemVersion { get => throw new NotSupportedException(); set => SetValue("CodeSystemVersion", value); }
        public string DisplayName { get => throw new NotSupportedException(); set => SetValue("DisplayName", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => SetValue("NullFlavor", value); }
        public ICD Init(object code, object codeSystem, object codeSystemName, object displayName) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("OriginalText", "originalText", PropKind.Elem, typeof(IED)),
            new PropMeta("Qualifier", "qualifier", PropKind.Elem, typeof(ICRCollection)),
            new PropMeta("Translation", "translation", PropKind.Elem, typeof(ICDCollection)),
            new PropMeta("Code", "code", PropKind.Attr, typeof(string)),
            new PropMeta("CodeSystem", "codeSystem", PropKind.Attr, typeof(string)),
            new PropMeta("CodeSystemName", "codeSystemName", PropKind.Attr, typeof(string)),
            new PropMeta("CodeSystemVersion", "codeSystemVersion", PropKind.Attr, typeof(string)),
            new PropMeta("DisplayName", "displayName", PropKind.Attr, typeof(string)),
            new PropMeta("NullFlavor", "nullFlavor", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class CR : HL73Object, ICR
    {
        internal override Type Primary => typeof(ICR);
        internal override string Tag => "CR";
        public ICV Name { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICD Value { get => GetOrCreate<ICD>("Value", () => new CD()); set => throw new NotSupportedException(); }
        public bool Inverted { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Value", "value", PropKind.Elem, typeof(ICD)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class CRCollection : CdaCollection, ICRCollection
    {
        public CRCollection() : base(typeof(ICR)) { }
        bool ICRCollection.Delete(object index) => throw new NotSupportedException();
        void ICRCollection.Add(ICR @value) => throw new NotSupportedException();
        void ICRCollection.Clear() => throw new NotSupportedException();
        bool ICRCollection.Contains(ICR @value) => throw new NotSupportedException();
        int ICRCollection.IndexOf(ICR item) => throw new NotSupportedException();
        void ICRCollection.Exchange(ICR item1, ICR item2) => throw new NotSupportedException();
        IEnumerator ICRCollection.GetEnumerator() => throw new NotSupportedException();
        ICR ICRCollection.Append() { var item = new CR(); AddItem(item); return item; }
        ICR ICRCollection.this[int index] => throw new NotSupportedException();
        int ICRCollection.Count => throw new NotSupportedException();
        IEnumerator<ICR> IEnumerable<ICR>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class CS : HL73Object, ICS
    {
        internal override Type Primary => typeof(ICS);
        internal override string Tag => "CS";
        public IED OriginalText { get => GetOrCreate<IED>("OriginalText", () => new ED()); set => throw new NotSupportedException(); }
        public ICRCollection Qualifier => GetOrCreate<ICRCollection>("Qualifier", () => new CRCollection());
        public ICDCollection Translation => GetOrCreate<ICDCollection>("Translation", () => new CDCollection());
        public string Code { get => throw new NotSupportedException(); set => SetValue("Code", value); }
        public string CodeSystem { get => throw new NotSupportedException(); set => SetValue("CodeSystem", value); }
        public string CodeSystemName { get => throw new NotSupportedException(); set => SetValue("CodeSystemName", value); }
        public string CodeSystemVersion { get => throw new NotSupportedException(); set => SetValue("CodeSystemVersion", value); }
        public string DisplayName { get => throw new NotSupportedException(); set => SetValue("DisplayName", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => SetValue("NullFlavor", value); }
        public ICD Init(object code, object codeSystem, object codeSystemName, object displayName) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("OriginalText", "originalText", PropKind.Elem, typeof(IED)),
            new PropMeta("Qualifier", "qualifier", PropKind.Elem, typeof(ICRCollection)),
            new PropMeta("Translation", "translation", PropKind.Elem, typeof(ICDCollection)),
            new PropMeta("Code", "code", PropKind.Attr, typeof(string)),
            new PropMeta("CodeSystem", "codeSystem", PropKind.Attr, typeof(string)),
            new PropMeta("CodeSystemName", "codeSystemName", PropKind.Attr, typeof(string)),
            new PropMeta("CodeSystemVersion", "codeSystemVersion", PropKind.Attr, typeof(string)),
            new PropMeta("DisplayName", "displayName", PropKind.Attr, typeof(string)),
            new PropMeta("NullFlavor", "nullFlavor", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class CSCollection : CdaCollection, ICSCollection
    {
        public CSCollection() : base(typeof(ICS)) { }
        bool ICSCollection.Delete(object index) => throw new NotSupportedException();
        void ICSCollection.Add(ICS @value) => throw new NotSupportedException();
        void ICSCollection.Clear() => throw new NotSupportedException();
        bool ICSCollection.Contains(ICS @value) => throw new NotSupportedException();
        int ICSCollection.IndexOf(ICS item) => throw new NotSupportedException();
        void ICSCollection.Exchange(ICS item1, ICS item2) => throw new NotSupportedException();
        IEnumerator ICSCollection.GetEnumerator() => throw new NotSupportedException();
        ICS ICSCollection.Append() { var item = new CS(); AddItem(item); return item; }
        ICS ICSCollection.this[int index] => throw new NotSupportedException();
        int ICSCollection.Count => throw new NotSupportedException();
        IEnumerator<ICS> IEnumerable<ICS>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class ClinicalDocument : HL73Object, IClinicalDocument
    {
        internal override Type Primary => typeof(IClinicalDocument);
        internal override string Tag => "ClinicalDocument";
        public ICSCollection RealmCode => GetOrCreate<ICSCollection>("RealmCode", () => new CSCollection());
        public IInfrastructureRoottypeId TypeId { get => GetOrCreate<IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => GetOrCreate<IIICollection>("TemplateId", () => new IICollection());
        public III Id { get => GetOrCreate<III>("Id", () => new II()); set => throw new NotSupportedException(); }
        public ICE Code { get => GetOrCreate<ICE>("Code", () => new CE()); set => throw new NotSupportedException(); }
        public IST Title { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITS EffectiveTime { get => GetOrCreate<ITS>("EffectiveTime", () => new TS()); set => throw new NotSupportedException(); }
        public ICE ConfidentialityCode { get => GetOrCreate<ICE>("ConfidentialityCode", () => new CE()); set => throw new NotSupportedException(); }
        public ICS LanguageCode { get => GetOrCreate<ICS>("LanguageCode", () => new CS()); set => throw new NotSupportedException(); }
        public III SetId { get => GetOrCreate<III>("SetId", () => new II()); set => throw new NotSupportedException(); }
        public IINT VersionNumber { get => GetOrCreate<IINT>("VersionNumber", () => new INT()); set => throw new NotSupportedException(); }
        public IRecordTargetCollection RecordTarget => GetOrCreate<IRecordTargetCollection>("RecordTarget", () => new RecordTargetCollection());
        public IAuthorCollection Author => GetOrCreate<IAuthorCollection>("Author", () => new AuthorCollection());
        public ICustodian Custodian { get => GetOrCreate<ICustodian>("Custodian", () => new Custodian()); set => throw new NotSupportedException(); }
        public ILegalAuthenticator LegalAuthenticator { get => GetOrCreate<ILegalAuthenticator>("LegalAuthenticator", () => new LegalAuthenticator()); set => throw new NotSupportedException(); }
        public IParticipant1Collection Participant => GetOrCreate<IParticipant1Collection>("Participant", () => new Participant1Collection());
        public IDocumentationOfCollection DocumentationOf => GetOrCreate<IDocumentationOfCollection>("DocumentationOf", () => new DocumentationOfCollection());
        public IRelatedDocumentCollection RelatedDocument => GetOrCreate<IRelatedDocumentCollection>("RelatedDocument", () => new RelatedDocumentCollection());
        public IComponent1 ComponentOf { get => GetOrCreate<IComponent1>("ComponentOf", () => new Component1()); set => SetValue("ComponentOf", value); }
        public IComponent2 Component { get => GetOrCreate<IComponent2>("Component", () => new Component2()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MoodCode { get => throw new NotSupportedException(); set => SetValue("MoodCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("RealmCode", "realmCode", PropKind.Elem, typeof(ICSCollection)),
            new PropMeta("TypeId", "typeId", PropKind.Elem, typeof(IInfrastructureRoottypeId)),
            new PropMeta("TemplateId", "templateId", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Id", "id", PropKind.Elem, typeof(III)),
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICE)),
            new PropMeta("EffectiveTime", "effectiveTime", PropKind.Elem, typeof(ITS)),
            new PropMeta("ConfidentialityCode", "confidentialityCode", PropKind.Elem, typeof(ICE)),
            new PropMeta("LanguageCode", "languageCode", PropKind.Elem, typeof(ICS)),
            new PropMeta("SetId", "setId", PropKind.Elem, typeof(III)),
            new PropMeta("VersionNumber", "versionNumber", PropKind.Elem, typeof(IINT)),
            new PropMeta("RecordTarget", "recordTarget", PropKind.Elem, typeof(IRecordTargetCollection)),
            new PropMeta("Author", "author", PropKind.Elem, typeof(IAuthorCollection)),
            new PropMeta("Custodian", "custodian", PropKind.Elem, typeof(ICustodian)),
            new PropMeta("LegalAuthenticator", "legalAuthenticator", PropKind.Elem, typeof(ILegalAuthenticator)),
            new PropMeta("Participant", "participant", PropKind.Elem, typeof(IParticipant1Collection)),
            new PropMeta("DocumentationOf", "documentationOf", PropKind.Elem, typeof(IDocumentationOfCollection)),
            new PropMeta("RelatedDocument", "relatedDocument", PropKind.Elem, typeof(IRelatedDocumentCollection)),
            new PropMeta("ComponentOf", "componentOf", PropKind.Elem, typeof(IComponent1)),
            new PropMeta("Component", "component", PropKind.Elem, typeof(IComponent2)),
            new PropMeta("MoodCode", "moodCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Component1 : HL73Object, IComponent1
    {
        internal override Type Primary => typeof(IComponent1);
        internal override string Tag => "Component1";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IEncompassingEncounter EncompassingEncounter { get => GetOrCreate<IEncompassingEncounter>("EncompassingEncounter", () => new EncompassingEncounter()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ActRelationshipHasComponent TypeCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool TypeCodeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("EncompassingEncounter", "encompassingEncounter", PropKind.Elem, typeof(IEncompassingEncounter)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Component2 : HL73Object, IComponent2
    {
        internal override Type Primary => typeof(IComponent2);
        internal override string Tag => "Component2";
        public object Item { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IStructuredBody AsStructuredBody { get => GetOrCreate<IStructuredBody>("AsStructuredBody", () => new StructuredBody()); set => throw new NotSupportedException(); }
        public INonXMLBody AsNonXMLBody { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ActRelationshipHasComponent TypeCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool TypeCodeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ContextConductionInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ContextConductionIndSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("AsStructuredBody", "structuredBody", PropKind.Elem, typeof(IStructuredBody)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Component3 : HL73Object, IComponent3
    {
        internal override Type Primary => typeof(IComponent3);
        internal override string Tag => "Component3";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public ISection Section { get => GetOrCreate<ISection>("Section", () => new Section()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ActRelationshipHasComponent TypeCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool TypeCodeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ContextConductionInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ContextConductionIndSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Section", "section", PropKind.Elem, typeof(ISection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Component3Collection : CdaCollection, IComponent3Collection
    {
        public Component3Collection() : base(typeof(IComponent3)) { }
        bool IComponent3Collection.Delete(object index) => throw new NotSupportedException();
        void IComponent3Collection.Add(IComponent3 @value) => throw new NotSupportedException();
        void IComponent3Collection.Clear() => throw new NotSupportedException();
        bool IComponent3Collection.Contains(IComponent3 @value) => throw new NotSupportedException();
        int IComponent3Collection.IndexOf(IComponent3 item) => throw new NotSupportedException();
        void IComponent3Collection.Exchange(IComponent3 item1, IComponent3 item2) => throw new NotSupportedException();
        IEnumerator IComponent3Collection.GetEnumerator() => throw new NotSupportedException();
        IComponent3 IComponent3Collection.Append() { var item = new Component3(); AddItem(item); return item; }
        IComponent3 IComponent3Collection.FindBySectionId(string sectionId) => throw new NotSupportedException();
        IComponent3 IComponent3Collection.this[int index] => throw new NotSupportedException();
        int IComponent3Collection.Count => throw new NotSupportedException();
        IEnumerator<IComponent3> IEnumerable<IComponent3>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class Component4 : HL73Object, IComponent4
    {
        internal override Type Primary => typeof(IComponent4);
        internal override string Tag => "Component4";
        public object Item { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IINT SequenceNumber { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IBL SeperatableInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IAct AsAct { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISubstanceAdministration AsSubstanceAdministration { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IOrganizer AsOrganizer { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IProcedure AsProcedure { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IEncounter AsEncounter { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISupply AsSupply { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IRegionOfInterest AsRegionOfInterest { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IObservation AsObservation { get => GetOrCreate<IObservation>("AsObservation", () => new Observation()); set => throw new NotSupportedException(); }
        public IObservationMedia AsObservationMedia { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ActRelationshipHasComponent TypeCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool TypeCodeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ContextConductionInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ContextConductionIndSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("AsObservation", "observation", PropKind.Elem, typeof(IObservation)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Component4Collection : CdaCollection, IComponent4Collection
    {
        public Component4Collection() : base(typeof(IComponent4)) { }
        bool IComponent4Collection.Delete(object index) => throw new NotSupportedException();
        void IComponent4Collection.Add(IComponent4 @value) => throw new NotSupportedException();
        void IComponent4Collection.Clear() => throw new NotSupportedException();
        bool IComponent4Collection.Contains(IComponent4 @value) => throw new NotSupportedException();
        int IComponent4Collection.IndexOf(IComponent4 item) => throw new NotSupportedException();
        void IComponent4Collection.Exchange(IComponent4 item1, IComponent4 item2) => throw new NotSupportedException();
        IEnumerator IComponent4Collection.GetEnumerator() => throw new NotSupportedException();
        IComponent4 IComponent4Collection.Append() { var item = new Component4(); AddItem(item); return item; }
        IComponent4 IComponent4Collection.this[int index] => throw new NotSupportedException();
        int IComponent4Collection.Count => throw new NotSupportedException();
        IEnumerator<IComponent4> IEnumerable<IComponent4>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class Consumable : HL73Object, IConsumable
    {
        internal override Type Primary => typeof(IConsumable);
        internal override string Tag => "Consumable";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IManufacturedProduct ManufacturedProduct { get => GetOrCreate<IManufacturedProduct>("ManufacturedProduct", () => new ManufacturedProduct()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string TypeCode { get => throw new NotSupportedException(); set => SetValue("TypeCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("ManufacturedProduct", "manufacturedProduct", PropKind.Elem, typeof(IManufacturedProduct)),
            new PropMeta("TypeCode", "typeCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Custodian : HL73Object, ICustodian
    {
        internal override Type Primary => typeof(ICustodian);
        internal override string Tag => "Custodian";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IAssignedCustodian AssignedCustodian { get => GetOrCreate<IAssignedCustodian>("AssignedCustodian", () => new AssignedCustodian()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string TypeCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("AssignedCustodian", "assignedCustodian", PropKind.Elem, typeof(IAssignedCustodian)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class CustodianOrganization : HL73Object, ICustodianOrganization
    {
        internal override Type Primary => typeof(ICustodianOrganization);
        internal override string Tag => "CustodianOrganization";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ION Name { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITEL Telecom { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IAD Addr { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string DeterminerCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class DocumentationOf : HL73Object, IDocumentationOf
    {
        internal override Type Primary => typeof(IDocumentationOf);
        internal override string Tag => "DocumentationOf";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IServiceEvent ServiceEvent { get => GetOrCreate<IServiceEvent>("ServiceEvent", () => new ServiceEvent()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string TypeCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("ServiceEvent", "serviceEvent", PropKind.Elem, typeof(IServiceEvent)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class DocumentationOfCollection : CdaCollection, IDocumentationOfCollection
    {
        public DocumentationOfCollection() : base(typeof(IDocumentationOf)) { }
        bool IDocumentationOfCollection.Delete(object index) => throw new NotSupportedException();
        void IDocumentationOfCollection.Add(IDocumentationOf @value) => throw new NotSupportedException();
        void IDocumentationOfCollection.Clear() => throw new NotSupportedException();
        bool IDocumentationOfCollection.Contains(IDocumentationOf @value) => throw new NotSupportedException();
        int IDocumentationOfCollection.IndexOf(IDocumentationOf item) => throw new NotSupportedException();
        void IDocumentationOfCollection.Exchange(IDocumentationOf item1, IDocumentationOf item2) => throw new NotSupportedException();
        IEnumerator IDocumentationOfCollection.GetEnumerator() => throw new NotSupportedException();
        IDocumentationOf IDocumentationOfCollection.Append() { var item = new DocumentationOf(); AddItem(item); return item; }
        IDocumentationOf IDocumentationOfCollection.this[int index] => throw new NotSupportedException();
        int IDocumentationOfCollection.Count => throw new NotSupportedException();
        IEnumerator<IDocumentationOf> IEnumerable<IDocumentationOf>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class ED : HL73Object, IED
    {
        internal override Type Primary => typeof(IED);
        internal override string Tag => "ED";
        public byte[] IntegrityCheck { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITEL Reference { get => GetOrCreate<ITEL>("Reference", () => new TEL()); set => throw new NotSupportedException(); }
        public Ithumbnail Thumbnail { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public CompressionAlgorithm Compression { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool CompressionSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public BinaryDataEncoding Representation { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Reference", "reference", PropKind.Elem, typeof(ITEL)),
            new PropMeta("Text", "text", PropKind.Text, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class ENXPCollection : CdaCollection, IENXPCollection
    {
        public ENXPCollection() : base(typeof(IENXP)) { }
        bool IENXPCollection.Delete(object index) => throw new NotSupportedException();
        void IENXPCollection.Add(IENXP @value) => AddItem(@value);
        void IENXPCollection.Clear() => throw new NotSupportedException();
        bool IENXPCollection.Contains(IENXP @value) => throw new NotSupportedException();
        int IENXPCollection.IndexOf(IENXP item) => throw new NotSupportedException();
        void IENXPCollection.Exchange(IENXP item1, IENXP item2) => throw new NotSupportedException();
        IEnumerator IENXPCollection.GetEnumerator() => throw new NotSupportedException();
        IENXP IENXPCollection.Append() => throw new NotSupportedException();
        IENXP IENXPCollection.this[int index] => throw new NotSupportedException();
        int IENXPCollection.Count => throw new NotSupportedException();
        IEnumerator<IENXP> IEnumerable<IENXP>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class EncompassingEncounter : HL73Object, IEncompassingEncounter
    {
        internal override Type Primary => typeof(IEncompassingEncounter);
        internal override string Tag => "EncompassingEncounter";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => throw new NotSupportedException();
        public ICE Code { get => GetOrCreate<ICE>("Code", () => new CE()); set => throw new NotSupportedException(); }
        public IIVL_TS EffectiveTime { get => GetOrCreate<IIVL_TS>("EffectiveTime", () => new IVL_TS()); set => throw new NotSupportedException(); }
        public ICE DischargeDispositionCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IResponsibleParty ResponsibleParty { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IEncounterParticipantCollection EncounterParticipant => throw new NotSupportedException();
        public ILocation Location { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MoodCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICE)),
            new PropMeta("EffectiveTime", "effectiveTime", PropKind.Elem, typeof(IIVL_TS)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Encounter : HL73Object, IEncounter
    {
        internal override Type Primary => typeof(IEncounter);
        internal override string Tag => "Encounter";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => throw new NotSupportedException();
        public ICD Code { get => GetOrCreate<ICD>("Code", () => new CD()); set => throw new NotSupportedException(); }
        public IED Text { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICS StatusCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIVL_TS EffectiveTime { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICE PriorityCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISubject Subject { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISpecimenCollection Specimen => throw new NotSupportedException();
        public IPerformer2Collection Performer => throw new NotSupportedException();
        public IAuthorCollection Author => throw new NotSupportedException();
        public IInformant12Collection Informant => throw new NotSupportedException();
        public IParticipant2Collection Participant => throw new NotSupportedException();
        public IEntryRelationshipCollection EntryRelationship => throw new NotSupportedException();
        public IReferenceCollection Reference => throw new NotSupportedException();
        public IPreconditionCollection Precondition => throw new NotSupportedException();
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public x_DocumentEncounterMood MoodCode { get => throw new NotSupportedException(); set => SetValue("MoodCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICD)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(string)),
            new PropMeta("MoodCode", "moodCode", PropKind.Attr, typeof(x_DocumentEncounterMood)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Entry : HL73Object, IEntry
    {
        internal override Type Primary => typeof(IEntry);
        internal override string Tag => "Entry";
        public object Item { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IObservationMedia AsObservationMedia { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IAct AsAct { get => GetOrCreate<IAct>("AsAct", () => new Act()); set => throw new NotSupportedException(); }
        public IOrganizer AsOrganizer { get => GetOrCreate<IOrganizer>("AsOrganizer", () => new Organizer()); set => throw new NotSupportedException(); }
        public IProcedure AsProcedure { get => GetOrCreate<IProcedure>("AsProcedure", () => new Procedure()); set => throw new NotSupportedException(); }
        public IRegionOfInterest AsRegionOfInterest { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IObservation AsObservation { get => GetOrCreate<IObservation>("AsObservation", () => new Observation()); set => throw new NotSupportedException(); }
        public ISupply AsSupply { get => GetOrCreate<ISupply>("AsSupply", () => new Supply()); set => throw new NotSupportedException(); }
        public ISubstanceAdministration AsSubstanceAdministration { get => GetOrCreate<ISubstanceAdministration>("AsSubstanceAdministration", () => new SubstanceAdministration()); set => throw new NotSupportedException(); }
        public IEncounter AsEncounter { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public x_ActRelationshipEntry TypeCode { get => throw new NotSupportedException(); set => SetValue("TypeCode", value); }
        public bool ContextConductionInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ContextConductionIndSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("AsAct", "act", PropKind.Elem, typeof(IAct)),
            new PropMeta("AsOrganizer", "organizer", PropKind.Elem, typeof(IOrganizer)),
            new PropMeta("AsProcedure", "procedure", PropKind.Elem, typeof(IProcedure)),
            new PropMeta("AsObservation", "observation", PropKind.Elem, typeof(IObservation)),
            new PropMeta("AsSupply", "supply", PropKind.Elem, typeof(ISupply)),
            new PropMeta("AsSubstanceAdministration", "substanceAdministration", PropKind.Elem, typeof(ISubstanceAdministration)),
            new PropMeta("TypeCode", "typeCode", PropKind.Attr, typeof(x_ActRelationshipEntry)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class EntryCollection : CdaCollection, IEntryCollection
    {
        public EntryCollection() : base(typeof(IEntry)) { }
        bool IEntryCollection.Delete(object index) => throw new NotSupportedException();
        void IEntryCollection.Add(IEntry @value) => throw new NotSupportedException();
        void IEntryCollection.Clear() => throw new NotSupportedException();
        bool IEntryCollection.Contains(IEntry @value) => throw new NotSupportedException();
        int IEntryCollection.IndexOf(IEntry item) => throw new NotSupportedException();
        void IEntryCollection.Exchange(IEntry item1, IEntry item2) => throw new NotSupportedException();
        IEnumerator IEntryCollection.GetEnumerator() => throw new NotSupportedException();
        IEntry IEntryCollection.Append() { var item = new Entry(); AddItem(item); return item; }
        IEntry IEntryCollection.this[int index] => throw new NotSupportedException();
        int IEntryCollection.Count => throw new NotSupportedException();
        IEnumerator<IEntry> IEnumerable<IEntry>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class EntryRelationship : HL73Object, IEntryRelationship
    {
        internal override Type Primary => typeof(IEntryRelationship);
        internal override string Tag => "EntryRelationship";
        public object Item { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IINT SequenceNumber { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IBL SeperatableInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IRegionOfInterest AsRegionOfInterest { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISupply AsSupply { get => GetOrCreate<ISupply>("AsSupply", () => new Supply()); set => throw new NotSupportedException(); }
        public IObservation AsObservation { get => GetOrCreate<IObservation>("AsObservation", () => new Observation()); set => throw new NotSupportedException(); }
        public IObservationMedia AsObservationMedia { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IAct AsAct { get => GetOrCreate<IAct>("AsAct", () => new Act()); set => throw new NotSupportedException(); }
        public IEncounter AsEncounter { get => GetOrCreate<IEncounter>("AsEncounter", () => new Encounter()); set => throw new NotSupportedException(); }
        public ISubstanceAdministration AsSubstanceAdministration { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IOrganizer AsOrganizer { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IProcedure AsProcedure { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public x_ActRelationshipEntryRelationship TypeCode { get => throw new NotSupportedException(); set => SetValue("TypeCode", value); }
        public bool InversionInd { get => throw new NotSupportedException(); set => SetValue("InversionInd", value); }
        public bool InversionIndSpecified { get => throw new NotSupportedException(); set => SetValue("InversionIndSpecified", value); }
        public bool ContextConductionInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool NegationInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool NegationIndSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("AsSupply", "supply", PropKind.Elem, typeof(ISupply)),
            new PropMeta("AsObservation", "observation", PropKind.Elem, typeof(IObservation)),
            new PropMeta("AsAct", "act", PropKind.Elem, typeof(IAct)),
            new PropMeta("AsEncounter", "encounter", PropKind.Elem, typeof(IEncounter)),
            new PropMeta("TypeCode", "typeCode", PropKind.Attr, typeof(x_ActRelationshipEntryRelationship)),
            new PropMeta("InversionInd", "inversionInd", PropKind.Attr, typeof(bool)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class EntryRelationshipCollection : CdaCollection, IEntryRelationshipCollection
    {
        public EntryRelationshipCollection() : base(typeof(IEntryRelationship)) { }
        bool IEntryRelationshipCollection.Delete(object index) => throw new NotSupportedException();
        void IEntryRelationshipCollection.Add(IEntryRelationship @value) => throw new NotSupportedException();
        void IEntryRelationshipCollection.Clear() => throw new NotSupportedException();
        bool IEntryRelationshipCollection.Contains(IEntryRelationship @value) => throw new NotSupportedException();
        int IEntryRelationshipCollection.IndexOf(IEntryRelationship item) => throw new NotSupportedException();
        void IEntryRelationshipCollection.Exchange(IEntryRelationship item1, IEntryRelationship item2) => throw new NotSupportedException();
        IEnumerator IEntryRelationshipCollection.GetEnumerator() => throw new NotSupportedException();
        IEntryRelationship IEntryRelationshipCollection.Append() { var item = new EntryRelationship(); AddItem(item); return item; }
        IEntryRelationship IEntryRelationshipCollection.this[int index] => throw new NotSupportedException();
        int IEntryRelationshipCollection.Count => throw new NotSupportedException();
        IEnumerator<IEntryRelationship> IEnumerable<IEntryRelationship>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class II : HL73Object, III
    {
        internal override Type Primary => typeof(III);
        internal override string Tag => "II";
        public string Root { get => GetValue<string>("Root"); set => SetValue("Root", value); }
        public string Extension { get => GetValue<string>("Extension"); set => SetValue("Extension", value); }
        public string AssigningAuthorityName { get => throw new NotSupportedException(); set => SetValue("AssigningAuthorityName", value); }
        public bool Displayable { get => throw new NotSupportedException(); set => SetValue("Displayable", value); }
        public bool DisplayableSpecified { get => throw new NotSupportedException(); set => SetValue("DisplayableSpecified", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public III Init(object root, object extension, object assigningAuthorityName) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Root", "root", PropKind.Attr, typeof(string)),
            new PropMeta("Extension", "extension", PropKind.Attr, typeof(string)),
            new PropMeta("AssigningAuthorityName", "assigningAuthorityName", PropKind.Attr, typeof(string)),
            new PropMeta("Displayable", "displayable", PropKind.Attr, typeof(bool)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class IICollection : CdaCollection, IIICollection
    {
        public IICollection() : base(typeof(III)) { }
        bool IIICollection.Delete(object index) => throw new NotSupportedException();
        void IIICollection.Add(III @value) => AddItem(@value);
        III IIICollection.Append() { var item = new II(); AddItem(item); return item; }
        void IIICollection.Clear() => throw new NotSupportedException();
        bool IIICollection.Contains(III @value) => throw new NotSupportedException();
        int IIICollection.IndexOf(III item) => throw new NotSupportedException();
        void IIICollection.Exchange(III item1, III item2) => throw new NotSupportedException();
        IEnumerator IIICollection.GetEnumerator() => throw new NotSupportedException();
        string IIICollection.Find(string root) => throw new NotSupportedException();
        III IIICollection.this[int index] => throw new NotSupportedException();
        int IIICollection.Count => throw new NotSupportedException();
        IEnumerator<III> IEnumerable<III>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class INT : HL73Object, IINT
    {
        internal override Type Primary => typeof(IINT);
        internal override string Tag => "INT";
        public int Value { get => throw new NotSupportedException(); set => SetValue("Value", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IINT Init(int @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Value", "value", PropKind.Attr, typeof(int)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class IVL_PQ : HL73Object, IIVL_PQ
    {
        internal override Type Primary => typeof(IIVL_PQ);
        internal override string Tag => "IVL_PQ";
        public IPQ Center => throw new NotSupportedException();
        public IIVXB_PQ High => throw new NotSupportedException();
        public IIVXB_PQ Low => throw new NotSupportedException();
        public double Value { get => throw new NotSupportedException(); set => SetValue("Value", value); }
        public IPQ Width => throw new NotSupportedException();
        public IPQCollection Items => throw new NotSupportedException();
        public SetOperator Operator { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IPQRCollection Translation => throw new NotSupportedException();
        public string Unit { get => throw new NotSupportedException(); set => SetValue("Unit", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public void Reset() => throw new NotSupportedException();
        public IIVL_PQ Init(double Value, IIVXB_PQ low, IIVXB_PQ high, IPQ width, IPQ center) => throw new NotSupportedException();
        public IPQ Init(double @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Value", "value", PropKind.Attr, typeof(double)),
            new PropMeta("Unit", "unit", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class IVL_TS : HL73Object, IIVL_TS
    {
        internal override Type Primary => typeof(IIVL_TS);
        internal override string Tag => "IVL_TS";
        public ITS Center => throw new NotSupportedException();
        public IIVXB_TS High => throw new NotSupportedException();
        public IIVXB_TS Low => throw new NotSupportedException();
        public IPQ Width => throw new NotSupportedException();
        public SetOperator Operator { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Value { get => throw new NotSupportedException(); set => SetValue("Value", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => SetValue("NullFlavor", value); }
        public DateTime AsDateTime { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool DateTimeSpecified => throw new NotSupportedException();
        public void Reset() => throw new NotSupportedException();
        public ITS Init(DateTime @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Center", "center", PropKind.Elem, typeof(ITS)),
            new PropMeta("High", "high", PropKind.Elem, typeof(IIVXB_TS)),
            new PropMeta("Low", "low", PropKind.Elem, typeof(IIVXB_TS)),
            new PropMeta("Width", "width", PropKind.Elem, typeof(IPQ)),
            new PropMeta("Value", "value", PropKind.Attr, typeof(string)),
            new PropMeta("NullFlavor", "nullFlavor", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class IVXB_TS : HL73Object, IIVXB_TS
    {
        internal override Type Primary => typeof(IIVXB_TS);
        internal override string Tag => "IVXB_TS";
        public DateTime AsDateTime { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool DateTimeSpecified => throw new NotSupportedException();
        public bool Inclusive { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Value { get => throw new NotSupportedException(); set => SetValue("Value", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => SetValue("NullFlavor", value); }
        public ITS Init(DateTime @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Value", "value", PropKind.Attr, typeof(string)),
            new PropMeta("NullFlavor", "nullFlavor", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class InfrastructureRoottypeId : HL73Object, IInfrastructureRoottypeId
    {
        internal override Type Primary => typeof(IInfrastructureRoottypeId);
        internal override string Tag => "InfrastructureRoottypeId";
        public string Root { get => GetValue<string>("Root"); set => SetValue("Root", value); }
        public string Extension { get => GetValue<string>("Extension"); set => SetValue("Extension", value); }
        public string AssigningAuthorityName { get => throw new NotSupportedException(); set => SetValue("AssigningAuthorityName", value); }
        public bool Displayable { get => throw new NotSupportedException(); set => SetValue("Displayable", value); }
        public bool DisplayableSpecified { get => throw new NotSupportedException(); set => SetValue("DisplayableSpecified", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public III Init(object root, object extension, object assigningAuthorityName) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Root", "root", PropKind.Attr, typeof(string)),
            new PropMeta("Extension", "extension", PropKind.Attr, typeof(string)),
            new PropMeta("AssigningAuthorityName", "assigningAuthorityName", PropKind.Attr, typeof(string)),
            new PropMeta("Displayable", "displayable", PropKind.Attr, typeof(bool)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class LabeledDrug : HL73Object, ILabeledDrug
    {
        internal override Type Primary => typeof(ILabeledDrug);
        internal override string Tag => "LabeledDrug";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public ICE Code { get => GetOrCreate<ICE>("Code", () => new CE()); set => throw new NotSupportedException(); }
        public IEN Name { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public EntityDeterminerDetermined DeterminerCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool DeterminerCodeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICE)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class LegalAuthenticator : HL73Object, ILegalAuthenticator
    {
        internal override Type Primary => typeof(ILegalAuthenticator);
        internal override string Tag => "LegalAuthenticator";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public ITS Time { get => GetOrCreate<ITS>("Time", () => new TS()); set => throw new NotSupportedException(); }
        public ICS SignatureCode { get => GetOrCreate<ICS>("SignatureCode", () => new CS()); set => throw new NotSupportedException(); }
        public IAssignedEntity AssignedEntity { get => GetOrCreate<IAssignedEntity>("AssignedEntity", () => new AssignedEntity()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string TypeCode { get => throw new NotSupportedException(); set => SetValue("TypeCode", value); }
        public string ContextControlCode { get => throw new NotSupportedException(); set => SetValue("ContextControlCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Time", "time", PropKind.Elem, typeof(ITS)),
            new PropMeta("SignatureCode", "signatureCode", PropKind.Elem, typeof(ICS)),
            new PropMeta("AssignedEntity", "assignedEntity", PropKind.Elem, typeof(IAssignedEntity)),
            new PropMeta("TypeCode", "typeCode", PropKind.Attr, typeof(string)),
            new PropMeta("ContextControlCode", "contextControlCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class ManufacturedProduct : HL73Object, IManufacturedProduct
    {
        internal override Type Primary => typeof(IManufacturedProduct);
        internal override string Tag => "ManufacturedProduct";
        public object Item { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => GetOrCreate<IIICollection>("TemplateId", () => new IICollection());
        public IIICollection Id => throw new NotSupportedException();
        public IMaterial AsMaterial { get => GetOrCreate<IMaterial>("AsMaterial", () => new Material()); set => throw new NotSupportedException(); }
        public ILabeledDrug AsLabeledDrug { get => GetOrCreate<ILabeledDrug>("AsLabeledDrug", () => new LabeledDrug()); set => throw new NotSupportedException(); }
        public IOrganization ManufacturerOrganization { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public RoleClassManufacturedProduct ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ClassCodeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("TemplateId", "templateId", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("AsMaterial", "manufacturedMaterial", PropKind.Elem, typeof(IMaterial)),
            new PropMeta("AsLabeledDrug", "manufacturedLabeledDrug", PropKind.Elem, typeof(ILabeledDrug)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Material : HL73Object, IMaterial
    {
        internal override Type Primary => typeof(IMaterial);
        internal override string Tag => "Material";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public ICE Code { get => GetOrCreate<ICE>("Code", () => new CE()); set => throw new NotSupportedException(); }
        public IEN Name { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IST LotNumberText { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public EntityDeterminerDetermined DeterminerCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool DeterminerCodeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICE)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class ON : HL73Object, ION
    {
        internal override Type Primary => typeof(ION);
        internal override string Tag => "ON";
        public IENXPCollection Items => throw new NotSupportedException();
        public IIVL_TS ValidTime { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string Use { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Text", "text", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class ONCollection : CdaCollection, IONCollection
    {
        public ONCollection() : base(typeof(ION)) { }
        bool IONCollection.Delete(object index) => throw new NotSupportedException();
        void IONCollection.Add(ION @value) => throw new NotSupportedException();
        void IONCollection.Clear() => throw new NotSupportedException();
        bool IONCollection.Contains(ION @value) => throw new NotSupportedException();
        int IONCollection.IndexOf(ION item) => throw new NotSupportedException();
        void IONCollection.Exchange(ION item1, ION item2) => throw new NotSupportedException();
        IEnumerator IONCollection.GetEnumerator() => throw new NotSupportedException();
        ION IONCollection.Append() { var item = new ON(); AddItem(item); return item; }
        ION IONCollection.this[int index] => throw new NotSupportedException();
        int IONCollection.Count => throw new NotSupportedException();
        IEnumerator<ION> IEnumerable<ION>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class Observation : HL73Object, IObservation
    {
        internal override Type Primary => typeof(IObservation);
        internal override string Tag => "Observation";
        public ICSCollection RealmCode => GetOrCreate<ICSCollection>("RealmCode", () => new CSCollection());
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => GetOrCreate<IIICollection>("TemplateId", () => new IICollection());
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ICD Code { get => GetOrCreate<ICD>("Code", () => new CD()); set => throw new NotSupportedException(); }
        public IST DerivationExpr { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IED Text { get => GetOrCreate<IED>("Text", () => new ED()); set => throw new NotSupportedException(); }
        public ICS StatusCode { get => GetOrCreate<ICS>("StatusCode", () => new CS()); set => throw new NotSupportedException(); }
        public IIVL_TS EffectiveTime { get => GetOrCreate<IIVL_TS>("EffectiveTime", () => new IVL_TS()); set => throw new NotSupportedException(); }
        public ICE PriorityCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIVL_INT RepeatNumber { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICS LanguageCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IANYCollection Value => GetOrCreate<IANYCollection>("Value", () => new ANYCollection());
        public ICECollection InterpretationCode => throw new NotSupportedException();
        public ICECollection MethodCode => throw new NotSupportedException();
        public ICDCollection TargetSiteCode => throw new NotSupportedException();
        public ISubject Subject { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISpecimenCollection Specimen => throw new NotSupportedException();
        public IPerformer2Collection Performer => throw new NotSupportedException();
        public IAuthorCollection Author => throw new NotSupportedException();
        public IInformant12Collection Informant => throw new NotSupportedException();
        public IParticipant2Collection Participant => GetOrCreate<IParticipant2Collection>("Participant", () => new Participant2Collection());
        public IEntryRelationshipCollection EntryRelationship => GetOrCreate<IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection());
        public IReferenceCollection Reference => throw new NotSupportedException();
        public IPreconditionCollection Precondition => throw new NotSupportedException();
        public IReferenceRangeCollection ReferenceRange => throw new NotSupportedException();
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public x_ActMoodDocumentObservation MoodCode { get => throw new NotSupportedException(); set => SetValue("MoodCode", value); }
        public bool NegationInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool NegationIndSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("RealmCode", "realmCode", PropKind.Elem, typeof(ICSCollection)),
            new PropMeta("TemplateId", "templateId", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICD)),
            new PropMeta("Text", "text", PropKind.Elem, typeof(IED)),
            new PropMeta("StatusCode", "statusCode", PropKind.Elem, typeof(ICS)),
            new PropMeta("EffectiveTime", "effectiveTime", PropKind.Elem, typeof(IIVL_TS)),
            new PropMeta("Value", "value", PropKind.Elem, typeof(IANYCollection)),
            new PropMeta("Participant", "participant", PropKind.Elem, typeof(IParticipant2Collection)),
            new PropMeta("EntryRelationship", "entryRelationship", PropKind.Elem, typeof(IEntryRelationshipCollection)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(string)),
            new PropMeta("MoodCode", "moodCode", PropKind.Attr, typeof(x_ActMoodDocumentObservation)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Organization : HL73Object, IOrganization
    {
        internal override Type Primary => typeof(IOrganization);
        internal override string Tag => "Organization";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public IONCollection Name => GetOrCreate<IONCollection>("Name", () => new ONCollection());
        public ITELCollection Telecom => throw new NotSupportedException();
        public IADCollection Addr => GetOrCreate<IADCollection>("Addr", () => new ADCollection());
        public ICE StandardIndustryClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IOrganizationPartOf AsOrganizationPartOf { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string DeterminerCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Name", "name", PropKind.Elem, typeof(IONCollection)),
            new PropMeta("Addr", "addr", PropKind.Elem, typeof(IADCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Organizer : HL73Object, IOrganizer
    {
        internal override Type Primary => typeof(IOrganizer);
        internal override string Tag => "Organizer";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => GetOrCreate<IIICollection>("TemplateId", () => new IICollection());
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ICD Code { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICS StatusCode { get => GetOrCreate<ICS>("StatusCode", () => new CS()); set => throw new NotSupportedException(); }
        public IIVL_TS EffectiveTime { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISubject Subject { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISpecimenCollection Specimen => throw new NotSupportedException();
        public IPerformer2Collection Performer => throw new NotSupportedException();
        public IAuthorCollection Author => throw new NotSupportedException();
        public IInformant12Collection Informant => throw new NotSupportedException();
        public IParticipant2Collection Participant => throw new NotSupportedException();
        public IReferenceCollection Reference => throw new NotSupportedException();
        public IPreconditionCollection Precondition => throw new NotSupportedException();
        public IComponent4Collection Component => GetOrCreate<IComponent4Collection>("Component", () => new Component4Collection());
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public x_ActClassDocumentEntryOrganizer ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public string MoodCode { get => throw new NotSupportedException(); set => SetValue("MoodCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("TemplateId", "templateId", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("StatusCode", "statusCode", PropKind.Elem, typeof(ICS)),
            new PropMeta("Component", "component", PropKind.Elem, typeof(IComponent4Collection)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(x_ActClassDocumentEntryOrganizer)),
            new PropMeta("MoodCode", "moodCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class PN : HL73Object, IPN
    {
        internal override Type Primary => typeof(IPN);
        internal override string Tag => "PN";
        public IENXPCollection Items => GetOrCreate<IENXPCollection>("Items", () => new ENXPCollection());
        public IIVL_TS ValidTime { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Use { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => SetValue("NullFlavor", value); }
        public string FindENFamily() => throw new NotSupportedException();
        public string FindENGiven() => throw new NotSupportedException();
        public string FindENSuffix() => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Items", "items", PropKind.Items, typeof(IENXPCollection)),
            new PropMeta("NullFlavor", "nullFlavor", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class PNCollection : CdaCollection, IPNCollection
    {
        public PNCollection() : base(typeof(IPN)) { }
        bool IPNCollection.Delete(object index) => throw new NotSupportedException();
        void IPNCollection.Add(IPN @value) => throw new NotSupportedException();
        void IPNCollection.Clear() => throw new NotSupportedException();
        bool IPNCollection.Contains(IPN @value) => throw new NotSupportedException();
        int IPNCollection.IndexOf(IPN item) => throw new NotSupportedException();
        void IPNCollection.Exchange(IPN item1, IPN item2) => throw new NotSupportedException();
        IEnumerator IPNCollection.GetEnumerator() => throw new NotSupportedException();
        IPN IPNCollection.Append() { var item = new PN(); AddItem(item); return item; }
        IPN IPNCollection.this[int index] => throw new NotSupportedException();
        int IPNCollection.Count => throw new NotSupportedException();
        IEnumerator<IPN> IEnumerable<IPN>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class PQ : HL73Object, IPQ
    {
        internal override Type Primary => typeof(IPQ);
        internal override string Tag => "PQ";
        public double Value { get => throw new NotSupportedException(); set => SetValue("Value", value); }
        public IPQRCollection Translation => throw new NotSupportedException();
        public string Unit { get => throw new NotSupportedException(); set => SetValue("Unit", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IPQ Init(double @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Value", "value", PropKind.Attr, typeof(double)),
            new PropMeta("Unit", "unit", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class ParentDocument : HL73Object, IParentDocument
    {
        internal override Type Primary => typeof(IParentDocument);
        internal override string Tag => "ParentDocument";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ICD Code { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IED Text { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public III SetId { get => GetOrCreate<III>("SetId", () => new II()); set => throw new NotSupportedException(); }
        public IINT VersionNumber { get => GetOrCreate<IINT>("VersionNumber", () => new INT()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ActClinicalDocument ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ClassCodeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MoodCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("SetId", "setId", PropKind.Elem, typeof(III)),
            new PropMeta("VersionNumber", "versionNumber", PropKind.Elem, typeof(IINT)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Participant1 : HL73Object, IParticipant1
    {
        internal override Type Primary => typeof(IParticipant1);
        internal override string Tag => "Participant1";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public ICE FunctionCode { get => GetOrCreate<ICE>("FunctionCode", () => new CE()); set => throw new NotSupportedException(); }
        public IIVL_TS Time { get => GetOrCreate<IIVL_TS>("Time", () => new IVL_TS()); set => throw new NotSupportedException(); }
        public IAssociatedEntity AssociatedEntity { get => GetOrCreate<IAssociatedEntity>("AssociatedEntity", () => new AssociatedEntity()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string TypeCode { get => throw new NotSupportedException(); set => SetValue("TypeCode", value); }
        public string ContextControlCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("FunctionCode", "functionCode", PropKind.Elem, typeof(ICE)),
            new PropMeta("Time", "time", PropKind.Elem, typeof(IIVL_TS)),
            new PropMeta("AssociatedEntity", "associatedEntity", PropKind.Elem, typeof(IAssociatedEntity)),
            new PropMeta("TypeCode", "typeCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Participant1Collection : CdaCollection, IParticipant1Collection
    {
        public Participant1Collection() : base(typeof(IParticipant1)) { }
        bool IParticipant1Collection.Delete(object index) => throw new NotSupportedException();
        void IParticipant1Collection.Add(IParticipant1 @value) => AddItem(@value);
        void IParticipant1Collection.Clear() => throw new NotSupportedException();
        bool IParticipant1Collection.Contains(IParticipant1 @value) => throw new NotSupportedException();
        int IParticipant1Collection.IndexOf(IParticipant1 item) => throw new NotSupportedException();
        void IParticipant1Collection.Exchange(IParticipant1 item1, IParticipant1 item2) => throw new NotSupportedException();
        IEnumerator IParticipant1Collection.GetEnumerator() => throw new NotSupportedException();
        IParticipant1 IParticipant1Collection.Append() => throw new NotSupportedException();
        IParticipant1 IParticipant1Collection.this[int index] => throw new NotSupportedException();
        int IParticipant1Collection.Count => throw new NotSupportedException();
        IEnumerator<IParticipant1> IEnumerable<IParticipant1>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class Participant2 : HL73Object, IParticipant2
    {
        internal override Type Primary => typeof(IParticipant2);
        internal override string Tag => "Participant2";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIVL_TS Time { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICE AwarenessCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IParticipantRole ParticipantRole { get => GetOrCreate<IParticipantRole>("ParticipantRole", () => new ParticipantRole()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string TypeCode { get => throw new NotSupportedException(); set => SetValue("TypeCode", value); }
        public string ContextControlCode { get => throw new NotSupportedException(); set => SetValue("ContextControlCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("ParticipantRole", "participantRole", PropKind.Elem, typeof(IParticipantRole)),
            new PropMeta("TypeCode", "typeCode", PropKind.Attr, typeof(string)),
            new PropMeta("ContextControlCode", "contextControlCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Participant2Collection : CdaCollection, IParticipant2Collection
    {
        public Participant2Collection() : base(typeof(IParticipant2)) { }
        bool IParticipant2Collection.Delete(object index) => throw new NotSupportedException();
        void IParticipant2Collection.Add(IParticipant2 @value) => throw new NotSupportedException();
        void IParticipant2Collection.Clear() => throw new NotSupportedException();
        bool IParticipant2Collection.Contains(IParticipant2 @value) => throw new NotSupportedException();
        int IParticipant2Collection.IndexOf(IParticipant2 item) => throw new NotSupportedException();
        void IParticipant2Collection.Exchange(IParticipant2 item1, IParticipant2 item2) => throw new NotSupportedException();
        IEnumerator IParticipant2Collection.GetEnumerator() => throw new NotSupportedException();
        IParticipant2 IParticipant2Collection.Append() { var item = new Participant2(); AddItem(item); return item; }
        IParticipant2 IParticipant2Collection.this[int index] => throw new NotSupportedException();
        int IParticipant2Collection.Count => throw new NotSupportedException();
        IEnumerator<IParticipant2> IEnumerable<IParticipant2>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class ParticipantRole : HL73Object, IParticipantRole
    {
        internal override Type Primary => typeof(IParticipantRole);
        internal override string Tag => "ParticipantRole";
        public object Item { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => throw new NotSupportedException();
        public ICE Code { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IADCollection Addr => throw new NotSupportedException();
        public ITELCollection Telecom => throw new NotSupportedException();
        public IDevice AsDevice { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IPlayingEntity AsPlayingEntity { get => GetOrCreate<IPlayingEntity>("AsPlayingEntity", () => new PlayingEntity()); set => throw new NotSupportedException(); }
        public IEntity ScopingEntity { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("AsPlayingEntity", "playingEntity", PropKind.Elem, typeof(IPlayingEntity)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Patient : HL73Object, IPatient
    {
        internal override Type Primary => typeof(IPatient);
        internal override string Tag => "Patient";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public III Id { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IPNCollection Name => GetOrCreate<IPNCollection>("Name", () => new PNCollection());
        public ICE AdministrativeGenderCode { get => GetOrCreate<ICE>("AdministrativeGenderCode", () => new CE()); set => throw new NotSupportedException(); }
        public ITS BirthTime { get => GetOrCreate<ITS>("BirthTime", () => new TS()); set => throw new NotSupportedException(); }
        public ICE MaritalStatusCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICE ReligiousAffiliationCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICE RaceCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICE EthnicGroupCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IGuardianCollection Guardian => throw new NotSupportedException();
        public IBirthplace Birthplace { get => GetOrCreate<IBirthplace>("Birthplace", () => new Birthplace()); set => throw new NotSupportedException(); }
        public ILanguageCommunicationCollection LanguageCommunication => throw new NotSupportedException();
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string DeterminerCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Name", "name", PropKind.Elem, typeof(IPNCollection)),
            new PropMeta("AdministrativeGenderCode", "administrativeGenderCode", PropKind.Elem, typeof(ICE)),
            new PropMeta("BirthTime", "birthTime", PropKind.Elem, typeof(ITS)),
            new PropMeta("Birthplace", "birthplace", PropKind.Elem, typeof(IBirthplace)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class PatientRole : HL73Object, IPatientRole
    {
        internal override Type Primary => typeof(IPatientRole);
        internal override string Tag => "PatientRole";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public IADCollection Addr => GetOrCreate<IADCollection>("Addr", () => new ADCollection());
        public ITELCollection Telecom => GetOrCreate<ITELCollection>("Telecom", () => new TELCollection());
        public IPatient Patient { get => GetOrCreate<IPatient>("Patient", () => new Patient()); set => throw new NotSupportedException(); }
        public IOrganization ProviderOrganization { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Addr", "addr", PropKind.Elem, typeof(IADCollection)),
            new PropMeta("Telecom", "telecom", PropKind.Elem, typeof(ITELCollection)),
            new PropMeta("Patient", "patient", PropKind.Elem, typeof(IPatient)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Person : HL73Object, IPerson
    {
        internal override Type Primary => typeof(IPerson);
        internal override string Tag => "Person";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IPNCollection Name => GetOrCreate<IPNCollection>("Name", () => new PNCollection());
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string DeterminerCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Name", "name", PropKind.Elem, typeof(IPNCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Place : HL73Object, IPlace
    {
        internal override Type Primary => typeof(IPlace);
        internal override string Tag => "Place";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IEN Name { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IAD Addr { get => GetOrCreate<IAD>("Addr", () => new AD()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public EntityClassPlace ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ClassCodeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string DeterminerCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Addr", "addr", PropKind.Elem, typeof(IAD)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class PlayingEntity : HL73Object, IPlayingEntity
    {
        internal override Type Primary => typeof(IPlayingEntity);
        internal override string Tag => "PlayingEntity";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public ICE Code { get => GetOrCreate<ICE>("Code", () => new CE()); set => throw new NotSupportedException(); }
        public IPQCollection Quantity => throw new NotSupportedException();
        public IPNCollection Name => throw new NotSupportedException();
        public IED Desc { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public string DeterminerCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICE)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Procedure : HL73Object, IProcedure
    {
        internal override Type Primary => typeof(IProcedure);
        internal override string Tag => "Procedure";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => GetOrCreate<IIICollection>("TemplateId", () => new IICollection());
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ICD Code { get => GetOrCreate<ICD>("Code", () => new CD()); set => throw new NotSupportedException(); }
        public IED Text { get => GetOrCreate<IED>("Text", () => new ED()); set => throw new NotSupportedException(); }
        public ICS StatusCode { get => GetOrCreate<ICS>("StatusCode", () => new CS()); set => throw new NotSupportedException(); }
        public IIVL_TS EffectiveTime { get => GetOrCreate<IIVL_TS>("EffectiveTime", () => new IVL_TS()); set => throw new NotSupportedException(); }
        public ICE PriorityCode { get => GetOrCreate<ICE>("PriorityCode", () => new CE()); set => throw new NotSupportedException(); }
        public ICS LanguageCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICECollection MethodCode => throw new NotSupportedException();
        public ICDCollection ApproachSiteCode => throw new NotSupportedException();
        public ICDCollection TargetSiteCode => throw new NotSupportedException();
        public ISubject Subject { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISpecimenCollection Specimen => throw new NotSupportedException();
        public IPerformer2Collection Performer => throw new NotSupportedException();
        public IAuthorCollection Author => throw new NotSupportedException();
        public IInformant12Collection Informant => throw new NotSupportedException();
        public IParticipant2Collection Participant => throw new NotSupportedException();
        public IEntryRelationshipCollection EntryRelationship => throw new NotSupportedException();
        public IReferenceCollection Reference => throw new NotSupportedException();
        public IPreconditionCollection Precondition => throw new NotSupportedException();
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public x_DocumentProcedureMood MoodCode { get => throw new NotSupportedException(); set => SetValue("MoodCode", value); }
        public bool NegationInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool NegationIndSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("TemplateId", "templateId", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICD)),
            new PropMeta("Text", "text", PropKind.Elem, typeof(IED)),
            new PropMeta("StatusCode", "statusCode", PropKind.Elem, typeof(ICS)),
            new PropMeta("EffectiveTime", "effectiveTime", PropKind.Elem, typeof(IIVL_TS)),
            new PropMeta("PriorityCode", "priorityCode", PropKind.Elem, typeof(ICE)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(string)),
            new PropMeta("MoodCode", "moodCode", PropKind.Attr, typeof(x_DocumentProcedureMood)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class RecordTarget : HL73Object, IRecordTarget
    {
        internal override Type Primary => typeof(IRecordTarget);
        internal override string Tag => "RecordTarget";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IPatientRole PatientRole { get => GetOrCreate<IPatientRole>("PatientRole", () => new PatientRole()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string TypeCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ContextControlCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("PatientRole", "patientRole", PropKind.Elem, typeof(IPatientRole)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class RecordTargetCollection : CdaCollection, IRecordTargetCollection
    {
        public RecordTargetCollection() : base(typeof(IRecordTarget)) { }
        IEnumerator IRecordTargetCollection.GetEnumerator() => throw new NotSupportedException();
        bool IRecordTargetCollection.Delete(object index) => throw new NotSupportedException();
        void IRecordTargetCollection.Add(IRecordTarget @value) => throw new NotSupportedException();
        IRecordTarget IRecordTargetCollection.Append() { var item = new RecordTarget(); AddItem(item); return item; }
        void IRecordTargetCollection.Clear() => throw new NotSupportedException();
        bool IRecordTargetCollection.Contains(IRecordTarget @value) => throw new NotSupportedException();
        int IRecordTargetCollection.IndexOf(IRecordTarget item) => throw new NotSupportedException();
        void IRecordTargetCollection.Exchange(IRecordTarget item1, IRecordTarget item2) => throw new NotSupportedException();
        IRecordTarget IRecordTargetCollection.this[int index] => throw new NotSupportedException();
        int IRecordTargetCollection.Count => throw new NotSupportedException();
        IEnumerator<IRecordTarget> IEnumerable<IRecordTarget>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class RelatedDocument : HL73Object, IRelatedDocument
    {
        internal override Type Primary => typeof(IRelatedDocument);
        internal override string Tag => "RelatedDocument";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IParentDocument ParentDocument { get => GetOrCreate<IParentDocument>("ParentDocument", () => new ParentDocument()); set => throw new NotSupportedException(); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public x_ActRelationshipDocument TypeCode { get => throw new NotSupportedException(); set => SetValue("TypeCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("ParentDocument", "parentDocument", PropKind.Elem, typeof(IParentDocument)),
            new PropMeta("TypeCode", "typeCode", PropKind.Attr, typeof(x_ActRelationshipDocument)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class RelatedDocumentCollection : CdaCollection, IRelatedDocumentCollection
    {
        public RelatedDocumentCollection() : base(typeof(IRelatedDocument)) { }
        IEnumerator IRelatedDocumentCollection.GetEnumerator() => throw new NotSupportedException();
        bool IRelatedDocumentCollection.Delete(object index) => throw new NotSupportedException();
        void IRelatedDocumentCollection.Add(IRelatedDocument @value) => throw new NotSupportedException();
        IRelatedDocument IRelatedDocumentCollection.Append() { var item = new RelatedDocument(); AddItem(item); return item; }
        void IRelatedDocumentCollection.Clear() => throw new NotSupportedException();
        bool IRelatedDocumentCollection.Contains(IRelatedDocument @value) => throw new NotSupportedException();
        int IRelatedDocumentCollection.IndexOf(IRelatedDocument item) => throw new NotSupportedException();
        void IRelatedDocumentCollection.Exchange(IRelatedDocument item1, IRelatedDocument item2) => throw new NotSupportedException();
        IRelatedDocument IRelatedDocumentCollection.this[int index] => throw new NotSupportedException();
        int IRelatedDocumentCollection.Count => throw new NotSupportedException();
        IEnumerator<IRelatedDocument> IEnumerable<IRelatedDocument>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class ST : HL73Object, IST
    {
        internal override Type Primary => typeof(IST);
        internal override string Tag => "ST";
        public ITEL Reference { get => GetOrCreate<ITEL>("Reference", () => new TEL()); set => throw new NotSupportedException(); }
        public Ithumbnail Thumbnail { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public CompressionAlgorithm Compression { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool CompressionSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public BinaryDataEncoding Representation { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public byte[] IntegrityCheck { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Reference", "reference", PropKind.Elem, typeof(ITEL)),
            new PropMeta("Text", "text", PropKind.Text, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class SXCM_TSCollection : CdaCollection, ISXCM_TSCollection
    {
        public SXCM_TSCollection() : base(typeof(ISXCM_TS)) { }
        bool ISXCM_TSCollection.Delete(object index) => throw new NotSupportedException();
        void ISXCM_TSCollection.Add(ISXCM_TS @value) => AddItem(@value);
        void ISXCM_TSCollection.Clear() => throw new NotSupportedException();
        bool ISXCM_TSCollection.Contains(ISXCM_TS @value) => throw new NotSupportedException();
        int ISXCM_TSCollection.IndexOf(ISXCM_TS item) => throw new NotSupportedException();
        void ISXCM_TSCollection.Exchange(ISXCM_TS item1, ISXCM_TS item2) => throw new NotSupportedException();
        IEnumerator ISXCM_TSCollection.GetEnumerator() => throw new NotSupportedException();
        ISXCM_TS ISXCM_TSCollection.Append() => throw new NotSupportedException();
        ISXCM_TS ISXCM_TSCollection.this[int index] => throw new NotSupportedException();
        int ISXCM_TSCollection.Count => throw new NotSupportedException();
        IEnumerator<ISXCM_TS> IEnumerable<ISXCM_TS>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class Section : HL73Object, ISection
    {
        internal override Type Primary => typeof(ISection);
        internal override string Tag => "Section";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => GetOrCreate<IIICollection>("TemplateId", () => new IICollection());
        public III Id { get => GetOrCreate<III>("Id", () => new II()); set => throw new NotSupportedException(); }
        public ICE Code { get => GetOrCreate<ICE>("Code", () => new CE()); set => throw new NotSupportedException(); }
        public IST Title { get => GetOrCreate<IST>("Title", () => new ST()); set => throw new NotSupportedException(); }
        public IStrucDocText Text { get => GetOrCreate<IStrucDocText>("Text", () => new StrucDocText()); set => throw new NotSupportedException(); }
        public ICE ConfidentialityCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICS LanguageCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISubject Subject { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IAuthorCollection Author => throw new NotSupportedException();
        public IInformant12Collection Informant => throw new NotSupportedException();
        public IEntryCollection Entry => GetOrCreate<IEntryCollection>("Entry", () => new EntryCollection());
        public IComponent5Collection Component => throw new NotSupportedException();
        public string XmlId { get => throw new NotSupportedException(); set => SetValue("XmlId", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MoodCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("TemplateId", "templateId", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Id", "id", PropKind.Elem, typeof(III)),
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICE)),
            new PropMeta("Title", "title", PropKind.Elem, typeof(IST)),
            new PropMeta("Text", "text", PropKind.Elem, typeof(IStrucDocText)),
            new PropMeta("Entry", "entry", PropKind.Elem, typeof(IEntryCollection)),
            new PropMeta("XmlId", "ID", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class ServiceEvent : HL73Object, IServiceEvent
    {
        internal override Type Primary => typeof(IServiceEvent);
        internal override string Tag => "ServiceEvent";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public IIICollection Id => throw new NotSupportedException();
        public ICE Code { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIVL_TS EffectiveTime { get => GetOrCreate<IIVL_TS>("EffectiveTime", () => new IVL_TS()); set => throw new NotSupportedException(); }
        public IPerformer1Collection Performer => throw new NotSupportedException();
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public string MoodCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("EffectiveTime", "effectiveTime", PropKind.Elem, typeof(IIVL_TS)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocCaption : HL73Object, IStrucDocCaption
    {
        internal override Type Primary => typeof(IStrucDocCaption);
        internal override string Tag => "caption";
        public string XmlId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocElementCollection Items => GetOrCreate<IStrucDocElementCollection>("Items", () => new StrucDocElementCollection());
        private static readonly PropMeta[] _meta = {
            new PropMeta("Items", "items", PropKind.Items, typeof(IStrucDocElementCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocContent : HL73Object, IStrucDocContent
    {
        internal override Type Primary => typeof(IStrucDocContent);
        internal override string Tag => "content";
        public string XmlId { get => throw new NotSupportedException(); set => SetValue("XmlId", value); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocContentRevised Revised { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool RevisedSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocElementCollection Items => GetOrCreate<IStrucDocElementCollection>("Items", () => new StrucDocElementCollection());
        private static readonly PropMeta[] _meta = {
            new PropMeta("XmlId", "ID", PropKind.Attr, typeof(string)),
            new PropMeta("Items", "items", PropKind.Items, typeof(IStrucDocElementCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocElementCollection : CdaCollection, IStrucDocElementCollection
    {
        public StrucDocElementCollection() : base(typeof(object)) { }
        bool IStrucDocElementCollection.Delete(object index) => throw new NotSupportedException();
        void IStrucDocElementCollection.Add(object item) => AddItem(item);
        void IStrucDocElementCollection.Clear() => throw new NotSupportedException();
        IEnumerator IStrucDocElementCollection.GetEnumerator() => throw new NotSupportedException();
        object IStrucDocElementCollection.this[int index] => throw new NotSupportedException();
        int IStrucDocElementCollection.Count => throw new NotSupportedException();
    }
    public partial class StrucDocItem : HL73Object, IStrucDocItem
    {
        internal override Type Primary => typeof(IStrucDocItem);
        internal override string Tag => "item";
        public IStrucDocCaption Caption { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string XmlId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocElementCollection Items => GetOrCreate<IStrucDocElementCollection>("Items", () => new StrucDocElementCollection());
        private static readonly PropMeta[] _meta = {
            new PropMeta("Items", "items", PropKind.Items, typeof(IStrucDocElementCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocItemCollection : CdaCollection, IStrucDocItemCollection
    {
        public StrucDocItemCollection() : base(typeof(IStrucDocItem)) { }
        bool IStrucDocItemCollection.Delete(object index) => throw new NotSupportedException();
        void IStrucDocItemCollection.Add(IStrucDocItem @value) => throw new NotSupportedException();
        void IStrucDocItemCollection.Clear() => throw new NotSupportedException();
        bool IStrucDocItemCollection.Contains(IStrucDocItem @value) => throw new NotSupportedException();
        int IStrucDocItemCollection.IndexOf(IStrucDocItem item) => throw new NotSupportedException();
        void IStrucDocItemCollection.Exchange(IStrucDocItem item1, IStrucDocItem item2) => throw new NotSupportedException();
        IEnumerator IStrucDocItemCollection.GetEnumerator() => throw new NotSupportedException();
        IStrucDocItem IStrucDocItemCollection.Append() { var item = new StrucDocItem(); AddItem(item); return item; }
        IStrucDocItem IStrucDocItemCollection.this[int index] => throw new NotSupportedException();
        int IStrucDocItemCollection.Count => throw new NotSupportedException();
        IEnumerator<IStrucDocItem> IEnumerable<IStrucDocItem>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class StrucDocList : HL73Object, IStrucDocList
    {
        internal override Type Primary => typeof(IStrucDocList);
        internal override string Tag => "list";
        public IStrucDocCaption Caption { get => GetOrCreate<IStrucDocCaption>("Caption", () => new StrucDocCaption()); set => throw new NotSupportedException(); }
        public IStrucDocItemCollection Item => GetOrCreate<IStrucDocItemCollection>("Item", () => new StrucDocItemCollection());
        public string XmlId { get => throw new NotSupportedException(); set => SetValue("XmlId", value); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocListListType ListType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Caption", "caption", PropKind.Elem, typeof(IStrucDocCaption)),
            new PropMeta("Item", "item", PropKind.Elem, typeof(IStrucDocItemCollection)),
            new PropMeta("XmlId", "ID", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocParagraph : HL73Object, IStrucDocParagraph
    {
        internal override Type Primary => typeof(IStrucDocParagraph);
        internal override string Tag => "paragraph";
        public IStrucDocCaption Caption { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string XmlId { get => throw new NotSupportedException(); set => SetValue("XmlId", value); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocElementCollection Items => GetOrCreate<IStrucDocElementCollection>("Items", () => new StrucDocElementCollection());
        private static readonly PropMeta[] _meta = {
            new PropMeta("XmlId", "ID", PropKind.Attr, typeof(string)),
            new PropMeta("Items", "items", PropKind.Items, typeof(IStrucDocElementCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocTable : HL73Object, IStrucDocTable
    {
        internal override Type Primary => typeof(IStrucDocTable);
        internal override string Tag => "table";
        public IStrucDocCaption Caption { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocThead Thead { get => GetOrCreate<IStrucDocThead>("Thead", () => new StrucDocThead()); set => throw new NotSupportedException(); }
        public IStrucDocTfoot Tfoot { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocTbodyCollection Tbody => GetOrCreate<IStrucDocTbodyCollection>("Tbody", () => new StrucDocTbodyCollection());
        public string XmlId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Summary { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Width { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Border { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTableFrame Frame { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool FrameSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTableRules Rules { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool RulesSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Cellspacing { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Cellpadding { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocElementCollection Items => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Thead", "thead", PropKind.Elem, typeof(IStrucDocThead)),
            new PropMeta("Tbody", "tbody", PropKind.Elem, typeof(IStrucDocTbodyCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocTbody : HL73Object, IStrucDocTbody
    {
        internal override Type Primary => typeof(IStrucDocTbody);
        internal override string Tag => "tbody";
        public IStrucDocTrCollection Tr => GetOrCreate<IStrucDocTrCollection>("Tr", () => new StrucDocTrCollection());
        public string XmlId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTbodyAlign Align { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool AlignSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Char { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Charoff { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTbodyValign Valign { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ValignSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Tr", "tr", PropKind.Elem, typeof(IStrucDocTrCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocTbodyCollection : CdaCollection, IStrucDocTbodyCollection
    {
        public StrucDocTbodyCollection() : base(typeof(IStrucDocTbody)) { }
        bool IStrucDocTbodyCollection.Delete(object index) => throw new NotSupportedException();
        void IStrucDocTbodyCollection.Add(IStrucDocTbody @value) => throw new NotSupportedException();
        void IStrucDocTbodyCollection.Clear() => throw new NotSupportedException();
        bool IStrucDocTbodyCollection.Contains(IStrucDocTbody @value) => throw new NotSupportedException();
        int IStrucDocTbodyCollection.IndexOf(IStrucDocTbody item) => throw new NotSupportedException();
        void IStrucDocTbodyCollection.Exchange(IStrucDocTbody item1, IStrucDocTbody item2) => throw new NotSupportedException();
        IEnumerator IStrucDocTbodyCollection.GetEnumerator() => throw new NotSupportedException();
        IStrucDocTbody IStrucDocTbodyCollection.Append() { var item = new StrucDocTbody(); AddItem(item); return item; }
        IStrucDocTbody IStrucDocTbodyCollection.this[int index] => throw new NotSupportedException();
        int IStrucDocTbodyCollection.Count => throw new NotSupportedException();
        IEnumerator<IStrucDocTbody> IEnumerable<IStrucDocTbody>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class StrucDocTd : HL73Object, IStrucDocTd
    {
        internal override Type Primary => typeof(IStrucDocTd);
        internal override string Tag => "td";
        public string XmlId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Abbr { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Axis { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Headers { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTdScope Scope { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ScopeSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Rowspan { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Colspan { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTdAlign Align { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool AlignSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Char { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Charoff { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTdValign Valign { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ValignSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocElementCollection Items => GetOrCreate<IStrucDocElementCollection>("Items", () => new StrucDocElementCollection());
        private static readonly PropMeta[] _meta = {
            new PropMeta("Items", "items", PropKind.Items, typeof(IStrucDocElementCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocText : HL73Object, IStrucDocText
    {
        internal override Type Primary => typeof(IStrucDocText);
        internal override string Tag => "text";
        public string XmlId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => SetValue("MediaType", value); }
        public IStrucDocElementCollection Items => GetOrCreate<IStrucDocElementCollection>("Items", () => new StrucDocElementCollection());
        private static readonly PropMeta[] _meta = {
            new PropMeta("MediaType", "mediaType", PropKind.Attr, typeof(string)),
            new PropMeta("Items", "items", PropKind.Items, typeof(IStrucDocElementCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocThead : HL73Object, IStrucDocThead
    {
        internal override Type Primary => typeof(IStrucDocThead);
        internal override string Tag => "thead";
        public string XmlId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTheadAlign Align { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool AlignSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Char { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Charoff { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTheadValign Valign { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ValignSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocTrCollection Tr => GetOrCreate<IStrucDocTrCollection>("Tr", () => new StrucDocTrCollection());
        private static readonly PropMeta[] _meta = {
            new PropMeta("Tr", "tr", PropKind.Elem, typeof(IStrucDocTrCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocTr : HL73Object, IStrucDocTr
    {
        internal override Type Primary => typeof(IStrucDocTr);
        internal override string Tag => "tr";
        public string XmlId { get => throw new NotSupportedException(); set => SetValue("XmlId", value); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string StyleCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTrAlign Align { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool AlignSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Char { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Charoff { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public StrucDocTrValign Valign { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool ValignSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IStrucDocElementCollection Items => GetOrCreate<IStrucDocElementCollection>("Items", () => new StrucDocElementCollection());
        private static readonly PropMeta[] _meta = {
            new PropMeta("XmlId", "ID", PropKind.Attr, typeof(string)),
            new PropMeta("Items", "items", PropKind.Items, typeof(IStrucDocElementCollection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class StrucDocTrCollection : CdaCollection, IStrucDocTrCollection
    {
        public StrucDocTrCollection() : base(typeof(IStrucDocTr)) { }
        bool IStrucDocTrCollection.Delete(object index) => throw new NotSupportedException();
        void IStrucDocTrCollection.Add(IStrucDocTr @value) => throw new NotSupportedException();
        IStrucDocTr IStrucDocTrCollection.Append() { var item = new StrucDocTr(); AddItem(item); return item; }
        void IStrucDocTrCollection.Clear() => throw new NotSupportedException();
        bool IStrucDocTrCollection.Contains(IStrucDocTr @value) => throw new NotSupportedException();
        int IStrucDocTrCollection.IndexOf(IStrucDocTr item) => throw new NotSupportedException();
        void IStrucDocTrCollection.Exchange(IStrucDocTr item1, IStrucDocTr item2) => throw new NotSupportedException();
        IEnumerator IStrucDocTrCollection.GetEnumerator() => throw new NotSupportedException();
        IStrucDocTr IStrucDocTrCollection.this[int index] => throw new NotSupportedException();
        int IStrucDocTrCollection.Count => throw new NotSupportedException();
        IEnumerator<IStrucDocTr> IEnumerable<IStrucDocTr>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class StructuredBody : HL73Object, IStructuredBody
    {
        internal override Type Primary => typeof(IStructuredBody);
        internal override string Tag => "StructuredBody";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => throw new NotSupportedException();
        public ICE ConfidentialityCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICS LanguageCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IComponent3Collection Component => GetOrCreate<IComponent3Collection>("Component", () => new Component3Collection());
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MoodCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Component", "component", PropKind.Elem, typeof(IComponent3Collection)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class SubstanceAdministration : HL73Object, ISubstanceAdministration
    {
        internal override Type Primary => typeof(ISubstanceAdministration);
        internal override string Tag => "SubstanceAdministration";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => GetOrCreate<IIICollection>("TemplateId", () => new IICollection());
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ICD Code { get => GetOrCreate<ICD>("Code", () => new CD()); set => throw new NotSupportedException(); }
        public IED Text { get => GetOrCreate<IED>("Text", () => new ED()); set => throw new NotSupportedException(); }
        public ICS StatusCode { get => GetOrCreate<ICS>("StatusCode", () => new CS()); set => throw new NotSupportedException(); }
        public ISXCM_TSCollection EffectiveTime => GetOrCreate<ISXCM_TSCollection>("EffectiveTime", () => new SXCM_TSCollection());
        public ICE PriorityCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIVL_INT RepeatNumber { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICE RouteCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICDCollection ApproachSiteCode => throw new NotSupportedException();
        public IIVL_PQ DoseQuantity { get => GetOrCreate<IIVL_PQ>("DoseQuantity", () => new IVL_PQ()); set => throw new NotSupportedException(); }
        public IIVL_PQ RateQuantity { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IRTO_PQ_PQ MaxDoseQuantity { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICE AdministrationUnitCode { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISubject Subject { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISpecimenCollection Specimen => throw new NotSupportedException();
        public IConsumable Consumable { get => GetOrCreate<IConsumable>("Consumable", () => new Consumable()); set => throw new NotSupportedException(); }
        public IPerformer2Collection Performer => throw new NotSupportedException();
        public IAuthorCollection Author => throw new NotSupportedException();
        public IInformant12Collection Informant => throw new NotSupportedException();
        public IParticipant2Collection Participant => throw new NotSupportedException();
        public IEntryRelationshipCollection EntryRelationship => GetOrCreate<IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection());
        public IReferenceCollection Reference => throw new NotSupportedException();
        public IPreconditionCollection Precondition => throw new NotSupportedException();
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public x_DocumentSubstanceMood MoodCode { get => throw new NotSupportedException(); set => SetValue("MoodCode", value); }
        public bool NegationInd { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool NegationIndSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("TemplateId", "templateId", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICD)),
            new PropMeta("Text", "text", PropKind.Elem, typeof(IED)),
            new PropMeta("StatusCode", "statusCode", PropKind.Elem, typeof(ICS)),
            new PropMeta("EffectiveTime", "effectiveTime", PropKind.Elem, typeof(ISXCM_TSCollection)),
            new PropMeta("DoseQuantity", "doseQuantity", PropKind.Elem, typeof(IIVL_PQ)),
            new PropMeta("Consumable", "consumable", PropKind.Elem, typeof(IConsumable)),
            new PropMeta("EntryRelationship", "entryRelationship", PropKind.Elem, typeof(IEntryRelationshipCollection)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(string)),
            new PropMeta("MoodCode", "moodCode", PropKind.Attr, typeof(x_DocumentSubstanceMood)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class Supply : HL73Object, ISupply
    {
        internal override Type Primary => typeof(ISupply);
        internal override string Tag => "Supply";
        public ICSCollection RealmCode => throw new NotSupportedException();
        public IInfrastructureRoottypeId TypeId { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IIICollection TemplateId => GetOrCreate<IIICollection>("TemplateId", () => new IICollection());
        public IIICollection Id => GetOrCreate<IIICollection>("Id", () => new IICollection());
        public ICD Code { get => GetOrCreate<ICD>("Code", () => new CD()); set => throw new NotSupportedException(); }
        public IED Text { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ICS StatusCode { get => GetOrCreate<ICS>("StatusCode", () => new CS()); set => throw new NotSupportedException(); }
        public ISXCM_TSCollection EffectiveTime => throw new NotSupportedException();
        public ICECollection PriorityCode => throw new NotSupportedException();
        public IIVL_INT RepeatNumber { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IBL IndependentInd { get => GetOrCreate<IBL>("IndependentInd", () => new BL()); set => throw new NotSupportedException(); }
        public IPQ Quantity { get => GetOrCreate<IPQ>("Quantity", () => new PQ()); set => throw new NotSupportedException(); }
        public IIVL_TS ExpectedUseTime { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISubject Subject { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ISpecimenCollection Specimen => throw new NotSupportedException();
        public IProduct Product { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IPerformer2Collection Performer => throw new NotSupportedException();
        public IAuthorCollection Author => throw new NotSupportedException();
        public IInformant12Collection Informant => throw new NotSupportedException();
        public IParticipant2Collection Participant => throw new NotSupportedException();
        public IEntryRelationshipCollection EntryRelationship => throw new NotSupportedException();
        public IReferenceCollection Reference => throw new NotSupportedException();
        public IPreconditionCollection Precondition => throw new NotSupportedException();
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ActClassSupply ClassCode { get => throw new NotSupportedException(); set => SetValue("ClassCode", value); }
        public x_DocumentSubstanceMood MoodCode { get => throw new NotSupportedException(); set => SetValue("MoodCode", value); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("TemplateId", "templateId", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Id", "id", PropKind.Elem, typeof(IIICollection)),
            new PropMeta("Code", "code", PropKind.Elem, typeof(ICD)),
            new PropMeta("StatusCode", "statusCode", PropKind.Elem, typeof(ICS)),
            new PropMeta("IndependentInd", "independentInd", PropKind.Elem, typeof(IBL)),
            new PropMeta("Quantity", "quantity", PropKind.Elem, typeof(IPQ)),
            new PropMeta("ClassCode", "classCode", PropKind.Attr, typeof(ActClassSupply)),
            new PropMeta("MoodCode", "moodCode", PropKind.Attr, typeof(x_DocumentSubstanceMood)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class TEL : HL73Object, ITEL
    {
        internal override Type Primary => typeof(ITEL);
        internal override string Tag => "TEL";
        public ISXCM_TSCollection UseablePeriod => throw new NotSupportedException();
        public string Use { get => throw new NotSupportedException(); set => SetValue("Use", value); }
        public string Value { get => throw new NotSupportedException(); set => SetValue("Value", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Use", "use", PropKind.Attr, typeof(string)),
            new PropMeta("Value", "value", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class TELCollection : CdaCollection, ITELCollection
    {
        public TELCollection() : base(typeof(ITEL)) { }
        bool ITELCollection.Delete(object index) => throw new NotSupportedException();
        void ITELCollection.Add(ITEL @value) => throw new NotSupportedException();
        ITEL ITELCollection.Append() { var item = new TEL(); AddItem(item); return item; }
        void ITELCollection.Clear() => throw new NotSupportedException();
        bool ITELCollection.Contains(ITEL @value) => throw new NotSupportedException();
        int ITELCollection.IndexOf(ITEL item) => throw new NotSupportedException();
        void ITELCollection.Exchange(ITEL item1, ITEL item2) => throw new NotSupportedException();
        IEnumerator ITELCollection.GetEnumerator() => throw new NotSupportedException();
        ITEL ITELCollection.this[int index] => throw new NotSupportedException();
        int ITELCollection.Count => throw new NotSupportedException();
        IEnumerator<ITEL> IEnumerable<ITEL>.GetEnumerator() => throw new NotSupportedException();
    }
    public partial class TS : HL73Object, ITS
    {
        internal override Type Primary => typeof(ITS);
        internal override string Tag => "TS";
        public DateTime AsDateTime { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool DateTimeSpecified => throw new NotSupportedException();
        public string Value { get => throw new NotSupportedException(); set => SetValue("Value", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITS Init(DateTime @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Value", "value", PropKind.Attr, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class adxpcensusTract : HL73Object, IadxpcensusTract
    {
        internal override Type Primary => typeof(IadxpcensusTract);
        internal override string Tag => "censusTract";
        public string PartType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITEL Reference { get => GetOrCreate<ITEL>("Reference", () => new TEL()); set => throw new NotSupportedException(); }
        public Ithumbnail Thumbnail { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public CompressionAlgorithm Compression { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool CompressionSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public BinaryDataEncoding Representation { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public byte[] IntegrityCheck { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        private static readonly PropMeta[] _meta = {
            new PropMeta("Reference", "reference", PropKind.Elem, typeof(ITEL)),
            new PropMeta("Text", "text", PropKind.Text, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class adxpcity : HL73Object, Iadxpcity
    {
        internal override Type Primary => typeof(Iadxpcity);
        internal override string Tag => "city";
        public string PartType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITEL Reference { get => GetOrCreate<ITEL>("Reference", () => new TEL()); set => throw new NotSupportedException(); }
        public Ithumbnail Thumbnail { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public CompressionAlgorithm Compression { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool CompressionSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public BinaryDataEncoding Representation { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public byte[] IntegrityCheck { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public Iadxpcity Init(string @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Reference", "reference", PropKind.Elem, typeof(ITEL)),
            new PropMeta("Text", "text", PropKind.Text, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class adxpcountry : HL73Object, Iadxpcountry
    {
        internal override Type Primary => typeof(Iadxpcountry);
        internal override string Tag => "country";
        public string PartType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITEL Reference { get => GetOrCreate<ITEL>("Reference", () => new TEL()); set => throw new NotSupportedException(); }
        public Ithumbnail Thumbnail { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public CompressionAlgorithm Compression { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool CompressionSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public BinaryDataEncoding Representation { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public byte[] IntegrityCheck { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public Iadxpcountry Init(string @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Reference", "reference", PropKind.Elem, typeof(ITEL)),
            new PropMeta("Text", "text", PropKind.Text, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class adxppostalCode : HL73Object, IadxppostalCode
    {
        internal override Type Primary => typeof(IadxppostalCode);
        internal override string Tag => "postalCode";
        public string PartType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITEL Reference { get => GetOrCreate<ITEL>("Reference", () => new TEL()); set => throw new NotSupportedException(); }
        public Ithumbnail Thumbnail { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public CompressionAlgorithm Compression { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool CompressionSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public BinaryDataEncoding Representation { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public byte[] IntegrityCheck { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IadxppostalCode Init(string @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Reference", "reference", PropKind.Elem, typeof(ITEL)),
            new PropMeta("Text", "text", PropKind.Text, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class adxpstreetAddressLine : HL73Object, IadxpstreetAddressLine
    {
        internal override Type Primary => typeof(IadxpstreetAddressLine);
        internal override string Tag => "streetAddressLine";
        public string PartType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITEL Reference { get => GetOrCreate<ITEL>("Reference", () => new TEL()); set => throw new NotSupportedException(); }
        public Ithumbnail Thumbnail { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public CompressionAlgorithm Compression { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool CompressionSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public BinaryDataEncoding Representation { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public byte[] IntegrityCheck { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IadxpstreetAddressLine Init(string @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Reference", "reference", PropKind.Elem, typeof(ITEL)),
            new PropMeta("Text", "text", PropKind.Text, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class enfamily : HL73Object, Ienfamily
    {
        internal override Type Primary => typeof(Ienfamily);
        internal override string Tag => "family";
        public string PartType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Qualifier { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITEL Reference { get => GetOrCreate<ITEL>("Reference", () => new TEL()); set => throw new NotSupportedException(); }
        public Ithumbnail Thumbnail { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public CompressionAlgorithm Compression { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool CompressionSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public BinaryDataEncoding Representation { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public byte[] IntegrityCheck { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public Ienfamily Init(string @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Reference", "reference", PropKind.Elem, typeof(ITEL)),
            new PropMeta("Text", "text", PropKind.Text, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
    public partial class engiven : HL73Object, Iengiven
    {
        internal override Type Primary => typeof(Iengiven);
        internal override string Tag => "given";
        public string PartType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Qualifier { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public ITEL Reference { get => GetOrCreate<ITEL>("Reference", () => new TEL()); set => throw new NotSupportedException(); }
        public Ithumbnail Thumbnail { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string MediaType { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Language { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public CompressionAlgorithm Compression { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public bool CompressionSpecified { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public BinaryDataEncoding Representation { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public string Text { get => throw new NotSupportedException(); set => SetValue("Text", value); }
        public string NullFlavor { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public byte[] IntegrityCheck { get => throw new NotSupportedException(); set => throw new NotSupportedException(); }
        public Iengiven Init(string @value) => throw new NotSupportedException();
        private static readonly PropMeta[] _meta = {
            new PropMeta("Reference", "reference", PropKind.Elem, typeof(ITEL)),
            new PropMeta("Text", "text", PropKind.Text, typeof(string)),
        };
        internal override PropMeta[] Meta => _meta;
    }
}
