// Stand-in for the vendor's HL7SDK CDA object model (the concrete classes behind the HL7SDK.Cda interfaces).
// Generated from the interfaces of HL7SDK.Cda.dll: each class holds what is set on it (children made on first use);
// HL73Object writes it as CDA R2 XML. Members the program does not reach throw NotSupportedException.
#pragma warning disable 0108, 0114
namespace HL7SDK.Cda
{
    public partial class AD : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IAD
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IAD); } }
        internal override string Tag { get { return "AD"; } }
        public global::HL7SDK.Cda.IADXPCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IADXPCollection>("Items", () => new ADXPCollection()); } }
        public global::HL7SDK.Cda.ISXCM_TSCollection UseablePeriod { get { return GetOrCreate<global::HL7SDK.Cda.ISXCM_TSCollection>("UseablePeriod", () => new SXCM_TSCollection()); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string Use { get { return GetValue<string>("Use"); } set { SetValue("Use", value); } }
        public bool IsNotOrdered { get { return GetValue<bool>("IsNotOrdered"); } set { SetValue("IsNotOrdered", value); } }
        public bool IsNotOrderedSpecified { get { return GetValue<bool>("IsNotOrderedSpecified"); } set { SetValue("IsNotOrderedSpecified", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IADXPCollection)),
            new global::HL7SDK.PropMeta("UseablePeriod", "useablePeriod", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISXCM_TSCollection)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Use", "use", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IsNotOrdered", "isNotOrdered", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("IsNotOrderedSpecified", "isNotOrderedSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ADCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IADCollection
    {
        public ADCollection() : base(typeof(global::HL7SDK.Cda.IAD)) { }
        bool global::HL7SDK.Cda.IADCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IADCollection.Add(global::HL7SDK.Cda.IAD @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IADCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IADCollection.Contains(global::HL7SDK.Cda.IAD @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IADCollection.IndexOf(global::HL7SDK.Cda.IAD item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IADCollection.Exchange(global::HL7SDK.Cda.IAD item1, global::HL7SDK.Cda.IAD item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IADCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IAD global::HL7SDK.Cda.IADCollection.Append() { var item = new AD(); AddItem(item); return item; }
        global::HL7SDK.Cda.IAD global::HL7SDK.Cda.IADCollection.this[int index] { get { return (global::HL7SDK.Cda.IAD)List[index]; } }
        int global::HL7SDK.Cda.IADCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IAD> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IAD>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IAD>(List).GetEnumerator(); }
    }
    public partial class ADXPCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IADXPCollection
    {
        public ADXPCollection() : base(typeof(global::HL7SDK.Cda.IADXP)) { }
        bool global::HL7SDK.Cda.IADXPCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IADXPCollection.Add(global::HL7SDK.Cda.IADXP @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IADXPCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IADXPCollection.Contains(global::HL7SDK.Cda.IADXP @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IADXPCollection.IndexOf(global::HL7SDK.Cda.IADXP item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IADXPCollection.Exchange(global::HL7SDK.Cda.IADXP item1, global::HL7SDK.Cda.IADXP item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IADXPCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IADXP global::HL7SDK.Cda.IADXPCollection.Append() { throw new global::System.NotSupportedException(); }
        global::HL7SDK.Cda.IADXP global::HL7SDK.Cda.IADXPCollection.this[int index] { get { return (global::HL7SDK.Cda.IADXP)List[index]; } }
        int global::HL7SDK.Cda.IADXPCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IADXP> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IADXP>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IADXP>(List).GetEnumerator(); }
    }
    public partial class ANYCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IANYCollection
    {
        public ANYCollection() : base(typeof(global::HL7SDK.Cda.IANY)) { }
        bool global::HL7SDK.Cda.IANYCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IANYCollection.Add(global::HL7SDK.Cda.IANY @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IANYCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IANYCollection.Contains(global::HL7SDK.Cda.IANY @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IANYCollection.IndexOf(global::HL7SDK.Cda.IANY item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IANYCollection.Exchange(global::HL7SDK.Cda.IANY item1, global::HL7SDK.Cda.IANY item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IANYCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IANY global::HL7SDK.Cda.IANYCollection.this[int index] { get { return (global::HL7SDK.Cda.IANY)List[index]; } }
        int global::HL7SDK.Cda.IANYCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IANY> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IANY>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IANY>(List).GetEnumerator(); }
    }
    public partial class Act : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IAct
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IAct); } }
        internal override string Tag { get { return "Act"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.IED OriginalText { get { return GetOrCreate<global::HL7SDK.Cda.IED>("OriginalText", () => new ED()); } set { SetValue("OriginalText", value); } }
        public global::HL7SDK.Cda.ICS StatusCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("StatusCode", () => new CS()); } set { SetValue("StatusCode", value); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.ICE PriorityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("PriorityCode", () => new CE()); } set { SetValue("PriorityCode", value); } }
        public global::HL7SDK.Cda.ICS LanguageCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("LanguageCode", () => new CS()); } set { SetValue("LanguageCode", value); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.ISpecimenCollection Specimen { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenCollection>("Specimen", () => new SpecimenCollection()); } }
        public global::HL7SDK.Cda.IPerformer2Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer2Collection>("Performer", () => new Performer2Collection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IParticipant2Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant2Collection>("Participant", () => new Participant2Collection()); } }
        public global::HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship { get { return GetOrCreate<global::HL7SDK.Cda.IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection()); } }
        public global::HL7SDK.Cda.IReferenceCollection Reference { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceCollection>("Reference", () => new ReferenceCollection()); } }
        public global::HL7SDK.Cda.IPreconditionCollection Precondition { get { return GetOrCreate<global::HL7SDK.Cda.IPreconditionCollection>("Precondition", () => new PreconditionCollection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.x_ActClassDocumentEntryAct ClassCode { get { return GetValue<global::HL7SDK.Cda.x_ActClassDocumentEntryAct>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public global::HL7SDK.Cda.x_DocumentActMood MoodCode { get { return GetValue<global::HL7SDK.Cda.x_DocumentActMood>("MoodCode"); } set { SetValue("MoodCode", value); } }
        public bool NegationInd { get { return GetValue<bool>("NegationInd"); } set { SetValue("NegationInd", value); } }
        public bool NegationIndSpecified { get { return GetValue<bool>("NegationIndSpecified"); } set { SetValue("NegationIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("OriginalText", "originalText", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("StatusCode", "statusCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("PriorityCode", "priorityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("LanguageCode", "languageCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Specimen", "specimen", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenCollection)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer2Collection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant2Collection)),
            new global::HL7SDK.PropMeta("EntryRelationship", "entryRelationship", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntryRelationshipCollection)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceCollection)),
            new global::HL7SDK.PropMeta("Precondition", "precondition", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPreconditionCollection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_ActClassDocumentEntryAct)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_DocumentActMood)),
            new global::HL7SDK.PropMeta("NegationInd", "negationInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("NegationIndSpecified", "negationIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class AssignedAuthor : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IAssignedAuthor
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IAssignedAuthor); } }
        internal override string Tag { get { return "AssignedAuthor"; } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IADCollection Addr { get { return GetOrCreate<global::HL7SDK.Cda.IADCollection>("Addr", () => new ADCollection()); } }
        public global::HL7SDK.Cda.ITELCollection Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITELCollection>("Telecom", () => new TELCollection()); } }
        public global::HL7SDK.Cda.IPerson AsPerson { get { return GetOrCreate<global::HL7SDK.Cda.IPerson>("AsPerson", () => new Person()); } set { SetValue("AsPerson", value); } }
        public global::HL7SDK.Cda.IAuthoringDevice AsAuthoringDevice { get { return GetOrCreate<global::HL7SDK.Cda.IAuthoringDevice>("AsAuthoringDevice", () => new AuthoringDevice()); } set { SetValue("AsAuthoringDevice", value); } }
        public global::HL7SDK.Cda.IOrganization RepresentedOrganization { get { return GetOrCreate<global::HL7SDK.Cda.IOrganization>("RepresentedOrganization", () => new Organization()); } set { SetValue("RepresentedOrganization", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IADCollection)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITELCollection)),
            new global::HL7SDK.PropMeta("AsPerson", "assignedPerson", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerson)),
            new global::HL7SDK.PropMeta("AsAuthoringDevice", "assignedAuthoringDevice", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthoringDevice)),
            new global::HL7SDK.PropMeta("RepresentedOrganization", "representedOrganization", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganization)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class AssignedCustodian : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IAssignedCustodian
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IAssignedCustodian); } }
        internal override string Tag { get { return "AssignedCustodian"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICustodianOrganization RepresentedCustodianOrganization { get { return GetOrCreate<global::HL7SDK.Cda.ICustodianOrganization>("RepresentedCustodianOrganization", () => new CustodianOrganization()); } set { SetValue("RepresentedCustodianOrganization", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("RepresentedCustodianOrganization", "representedCustodianOrganization", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICustodianOrganization)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class AssignedEntity : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IAssignedEntity
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IAssignedEntity); } }
        internal override string Tag { get { return "AssignedEntity"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IADCollection Addr { get { return GetOrCreate<global::HL7SDK.Cda.IADCollection>("Addr", () => new ADCollection()); } }
        public global::HL7SDK.Cda.ITELCollection Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITELCollection>("Telecom", () => new TELCollection()); } }
        public global::HL7SDK.Cda.IPerson AssignedPerson { get { return GetOrCreate<global::HL7SDK.Cda.IPerson>("AssignedPerson", () => new Person()); } set { SetValue("AssignedPerson", value); } }
        public global::HL7SDK.Cda.IOrganization RepresentedOrganization { get { return GetOrCreate<global::HL7SDK.Cda.IOrganization>("RepresentedOrganization", () => new Organization()); } set { SetValue("RepresentedOrganization", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IADCollection)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITELCollection)),
            new global::HL7SDK.PropMeta("AssignedPerson", "assignedPerson", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerson)),
            new global::HL7SDK.PropMeta("RepresentedOrganization", "representedOrganization", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganization)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class AssociatedEntity : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IAssociatedEntity
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IAssociatedEntity); } }
        internal override string Tag { get { return "AssociatedEntity"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IADCollection Addr { get { return GetOrCreate<global::HL7SDK.Cda.IADCollection>("Addr", () => new ADCollection()); } }
        public global::HL7SDK.Cda.ITELCollection Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITELCollection>("Telecom", () => new TELCollection()); } }
        public global::HL7SDK.Cda.IPerson AssociatedPerson { get { return GetOrCreate<global::HL7SDK.Cda.IPerson>("AssociatedPerson", () => new Person()); } set { SetValue("AssociatedPerson", value); } }
        public global::HL7SDK.Cda.IOrganization ScopingOrganization { get { return GetOrCreate<global::HL7SDK.Cda.IOrganization>("ScopingOrganization", () => new Organization()); } set { SetValue("ScopingOrganization", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IADCollection)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITELCollection)),
            new global::HL7SDK.PropMeta("AssociatedPerson", "associatedPerson", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerson)),
            new global::HL7SDK.PropMeta("ScopingOrganization", "scopingOrganization", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganization)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Author : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IAuthor
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IAuthor); } }
        internal override string Tag { get { return "Author"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE FunctionCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("FunctionCode", () => new CE()); } set { SetValue("FunctionCode", value); } }
        public global::HL7SDK.Cda.ITS Time { get { return GetOrCreate<global::HL7SDK.Cda.ITS>("Time", () => new TS()); } set { SetValue("Time", value); } }
        public global::HL7SDK.Cda.IAssignedAuthor AssignedAuthor { get { return GetOrCreate<global::HL7SDK.Cda.IAssignedAuthor>("AssignedAuthor", () => new AssignedAuthor()); } set { SetValue("AssignedAuthor", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public string ContextControlCode { get { return GetValue<string>("ContextControlCode"); } set { SetValue("ContextControlCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("FunctionCode", "functionCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Time", "time", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITS)),
            new global::HL7SDK.PropMeta("AssignedAuthor", "assignedAuthor", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAssignedAuthor)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ContextControlCode", "contextControlCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class AuthorCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IAuthorCollection
    {
        public AuthorCollection() : base(typeof(global::HL7SDK.Cda.IAuthor)) { }
        bool global::HL7SDK.Cda.IAuthorCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IAuthorCollection.Add(global::HL7SDK.Cda.IAuthor @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IAuthorCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IAuthorCollection.Contains(global::HL7SDK.Cda.IAuthor @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IAuthorCollection.IndexOf(global::HL7SDK.Cda.IAuthor item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IAuthorCollection.Exchange(global::HL7SDK.Cda.IAuthor item1, global::HL7SDK.Cda.IAuthor item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IAuthorCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IAuthor global::HL7SDK.Cda.IAuthorCollection.Append() { var item = new Author(); AddItem(item); return item; }
        global::HL7SDK.Cda.IAuthor global::HL7SDK.Cda.IAuthorCollection.this[int index] { get { return (global::HL7SDK.Cda.IAuthor)List[index]; } }
        int global::HL7SDK.Cda.IAuthorCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IAuthor> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IAuthor>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IAuthor>(List).GetEnumerator(); }
    }
    public partial class AuthoringDevice : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IAuthoringDevice
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IAuthoringDevice); } }
        internal override string Tag { get { return "AuthoringDevice"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.ISC ManufacturerModelName { get { return GetOrCreate<global::HL7SDK.Cda.ISC>("ManufacturerModelName", () => new SC()); } set { SetValue("ManufacturerModelName", value); } }
        public global::HL7SDK.Cda.ISC SoftwareName { get { return GetOrCreate<global::HL7SDK.Cda.ISC>("SoftwareName", () => new SC()); } set { SetValue("SoftwareName", value); } }
        public global::HL7SDK.Cda.IMaintainedEntityCollection AsMaintainedEntity { get { return GetOrCreate<global::HL7SDK.Cda.IMaintainedEntityCollection>("AsMaintainedEntity", () => new MaintainedEntityCollection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.EntityClassDevice ClassCode { get { return GetValue<global::HL7SDK.Cda.EntityClassDevice>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public bool ClassCodeSpecified { get { return GetValue<bool>("ClassCodeSpecified"); } set { SetValue("ClassCodeSpecified", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("ManufacturerModelName", "manufacturerModelName", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISC)),
            new global::HL7SDK.PropMeta("SoftwareName", "softwareName", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISC)),
            new global::HL7SDK.PropMeta("AsMaintainedEntity", "maintainedEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IMaintainedEntityCollection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.EntityClassDevice)),
            new global::HL7SDK.PropMeta("ClassCodeSpecified", "classCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class BL : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IBL
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IBL); } }
        internal override string Tag { get { return "BL"; } }
        public bool Value { get { return GetValue<bool>("Value"); } set { SetValue("Value", value); } }
        public bool ValueSpecified { get { return GetValue<bool>("ValueSpecified"); } set { SetValue("ValueSpecified", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.IBL Init(bool @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("ValueSpecified", "valueSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Birthplace : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IBirthplace
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IBirthplace); } }
        internal override string Tag { get { return "Birthplace"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IPlace Place { get { return GetOrCreate<global::HL7SDK.Cda.IPlace>("Place", () => new Place()); } set { SetValue("Place", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Place", "place", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPlace)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class CD : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ICD
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ICD); } }
        internal override string Tag { get { return "CD"; } }
        public global::HL7SDK.Cda.IED OriginalText { get { return GetOrCreate<global::HL7SDK.Cda.IED>("OriginalText", () => new ED()); } set { SetValue("OriginalText", value); } }
        public global::HL7SDK.Cda.ICRCollection Qualifier { get { return GetOrCreate<global::HL7SDK.Cda.ICRCollection>("Qualifier", () => new CRCollection()); } }
        public global::HL7SDK.Cda.ICDCollection Translation { get { return GetOrCreate<global::HL7SDK.Cda.ICDCollection>("Translation", () => new CDCollection()); } }
        public string Code { get { return GetValue<string>("Code"); } set { SetValue("Code", value); } }
        public string CodeSystem { get { return GetValue<string>("CodeSystem"); } set { SetValue("CodeSystem", value); } }
        public string CodeSystemName { get { return GetValue<string>("CodeSystemName"); } set { SetValue("CodeSystemName", value); } }
        public string CodeSystemVersion { get { return GetValue<string>("CodeSystemVersion"); } set { SetValue("CodeSystemVersion", value); } }
        public string DisplayName { get { return GetValue<string>("DisplayName"); } set { SetValue("DisplayName", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ICD Init(object code, object codeSystem, object codeSystemName, object displayName) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("OriginalText", "originalText", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICRCollection)),
            new global::HL7SDK.PropMeta("Translation", "translation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICDCollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystem", "codeSystem", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemName", "codeSystemName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemVersion", "codeSystemVersion", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DisplayName", "displayName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class CDCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.ICDCollection
    {
        public CDCollection() : base(typeof(global::HL7SDK.Cda.ICD)) { }
        bool global::HL7SDK.Cda.ICDCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.ICDCollection.Add(global::HL7SDK.Cda.ICD @value) { AddItem(@value); }
        void global::HL7SDK.Cda.ICDCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.ICDCollection.Contains(global::HL7SDK.Cda.ICD @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.ICDCollection.IndexOf(global::HL7SDK.Cda.ICD item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.ICDCollection.Exchange(global::HL7SDK.Cda.ICD item1, global::HL7SDK.Cda.ICD item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.ICDCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.ICD global::HL7SDK.Cda.ICDCollection.Append() { var item = new CD(); AddItem(item); return item; }
        global::HL7SDK.Cda.ICD global::HL7SDK.Cda.ICDCollection.this[int index] { get { return (global::HL7SDK.Cda.ICD)List[index]; } }
        int global::HL7SDK.Cda.ICDCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.ICD> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.ICD>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.ICD>(List).GetEnumerator(); }
    }
    public partial class CE : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ICE
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ICE); } }
        internal override string Tag { get { return "CE"; } }
        public global::HL7SDK.Cda.IED OriginalText { get { return GetOrCreate<global::HL7SDK.Cda.IED>("OriginalText", () => new ED()); } set { SetValue("OriginalText", value); } }
        public global::HL7SDK.Cda.ICRCollection Qualifier { get { return GetOrCreate<global::HL7SDK.Cda.ICRCollection>("Qualifier", () => new CRCollection()); } }
        public global::HL7SDK.Cda.ICDCollection Translation { get { return GetOrCreate<global::HL7SDK.Cda.ICDCollection>("Translation", () => new CDCollection()); } }
        public string Code { get { return GetValue<string>("Code"); } set { SetValue("Code", value); } }
        public string CodeSystem { get { return GetValue<string>("CodeSystem"); } set { SetValue("CodeSystem", value); } }
        public string CodeSystemName { get { return GetValue<string>("CodeSystemName"); } set { SetValue("CodeSystemName", value); } }
        public string CodeSystemVersion { get { return GetValue<string>("CodeSystemVersion"); } set { SetValue("CodeSystemVersion", value); } }
        public string DisplayName { get { return GetValue<string>("DisplayName"); } set { SetValue("DisplayName", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ICD Init(object code, object codeSystem, object codeSystemName, object displayName) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("OriginalText", "originalText", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICRCollection)),
            new global::HL7SDK.PropMeta("Translation", "translation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICDCollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystem", "codeSystem", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemName", "codeSystemName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemVersion", "codeSystemVersion", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DisplayName", "displayName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class CECollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.ICECollection
    {
        public CECollection() : base(typeof(global::HL7SDK.Cda.ICE)) { }
        bool global::HL7SDK.Cda.ICECollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.ICECollection.Add(global::HL7SDK.Cda.ICE @value) { AddItem(@value); }
        void global::HL7SDK.Cda.ICECollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.ICECollection.Contains(global::HL7SDK.Cda.ICE @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.ICECollection.IndexOf(global::HL7SDK.Cda.ICE item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.ICECollection.Exchange(global::HL7SDK.Cda.ICE item1, global::HL7SDK.Cda.ICE item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.ICECollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.ICE global::HL7SDK.Cda.ICECollection.Append() { var item = new CE(); AddItem(item); return item; }
        global::HL7SDK.Cda.ICE global::HL7SDK.Cda.ICECollection.this[int index] { get { return (global::HL7SDK.Cda.ICE)List[index]; } }
        int global::HL7SDK.Cda.ICECollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.ICE> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.ICE>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.ICE>(List).GetEnumerator(); }
    }
    public partial class CR : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ICR
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ICR); } }
        internal override string Tag { get { return "CR"; } }
        public global::HL7SDK.Cda.ICV Name { get { return GetOrCreate<global::HL7SDK.Cda.ICV>("Name", () => new CV()); } set { SetValue("Name", value); } }
        public global::HL7SDK.Cda.ICD Value { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Value", () => new CD()); } set { SetValue("Value", value); } }
        public bool Inverted { get { return GetValue<bool>("Inverted"); } set { SetValue("Inverted", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICV)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Inverted", "inverted", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class CRCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.ICRCollection
    {
        public CRCollection() : base(typeof(global::HL7SDK.Cda.ICR)) { }
        bool global::HL7SDK.Cda.ICRCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.ICRCollection.Add(global::HL7SDK.Cda.ICR @value) { AddItem(@value); }
        void global::HL7SDK.Cda.ICRCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.ICRCollection.Contains(global::HL7SDK.Cda.ICR @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.ICRCollection.IndexOf(global::HL7SDK.Cda.ICR item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.ICRCollection.Exchange(global::HL7SDK.Cda.ICR item1, global::HL7SDK.Cda.ICR item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.ICRCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.ICR global::HL7SDK.Cda.ICRCollection.Append() { var item = new CR(); AddItem(item); return item; }
        global::HL7SDK.Cda.ICR global::HL7SDK.Cda.ICRCollection.this[int index] { get { return (global::HL7SDK.Cda.ICR)List[index]; } }
        int global::HL7SDK.Cda.ICRCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.ICR> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.ICR>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.ICR>(List).GetEnumerator(); }
    }
    public partial class CS : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ICS
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ICS); } }
        internal override string Tag { get { return "CS"; } }
        public global::HL7SDK.Cda.IED OriginalText { get { return GetOrCreate<global::HL7SDK.Cda.IED>("OriginalText", () => new ED()); } set { SetValue("OriginalText", value); } }
        public global::HL7SDK.Cda.ICRCollection Qualifier { get { return GetOrCreate<global::HL7SDK.Cda.ICRCollection>("Qualifier", () => new CRCollection()); } }
        public global::HL7SDK.Cda.ICDCollection Translation { get { return GetOrCreate<global::HL7SDK.Cda.ICDCollection>("Translation", () => new CDCollection()); } }
        public string Code { get { return GetValue<string>("Code"); } set { SetValue("Code", value); } }
        public string CodeSystem { get { return GetValue<string>("CodeSystem"); } set { SetValue("CodeSystem", value); } }
        public string CodeSystemName { get { return GetValue<string>("CodeSystemName"); } set { SetValue("CodeSystemName", value); } }
        public string CodeSystemVersion { get { return GetValue<string>("CodeSystemVersion"); } set { SetValue("CodeSystemVersion", value); } }
        public string DisplayName { get { return GetValue<string>("DisplayName"); } set { SetValue("DisplayName", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ICD Init(object code, object codeSystem, object codeSystemName, object displayName) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("OriginalText", "originalText", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICRCollection)),
            new global::HL7SDK.PropMeta("Translation", "translation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICDCollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystem", "codeSystem", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemName", "codeSystemName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemVersion", "codeSystemVersion", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DisplayName", "displayName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class CSCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.ICSCollection
    {
        public CSCollection() : base(typeof(global::HL7SDK.Cda.ICS)) { }
        bool global::HL7SDK.Cda.ICSCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.ICSCollection.Add(global::HL7SDK.Cda.ICS @value) { AddItem(@value); }
        void global::HL7SDK.Cda.ICSCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.ICSCollection.Contains(global::HL7SDK.Cda.ICS @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.ICSCollection.IndexOf(global::HL7SDK.Cda.ICS item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.ICSCollection.Exchange(global::HL7SDK.Cda.ICS item1, global::HL7SDK.Cda.ICS item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.ICSCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.ICS global::HL7SDK.Cda.ICSCollection.Append() { var item = new CS(); AddItem(item); return item; }
        global::HL7SDK.Cda.ICS global::HL7SDK.Cda.ICSCollection.this[int index] { get { return (global::HL7SDK.Cda.ICS)List[index]; } }
        int global::HL7SDK.Cda.ICSCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.ICS> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.ICS>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.ICS>(List).GetEnumerator(); }
    }
    public partial class CV : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ICV
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ICV); } }
        internal override string Tag { get { return "CV"; } }
        public global::HL7SDK.Cda.IED OriginalText { get { return GetOrCreate<global::HL7SDK.Cda.IED>("OriginalText", () => new ED()); } set { SetValue("OriginalText", value); } }
        public global::HL7SDK.Cda.ICRCollection Qualifier { get { return GetOrCreate<global::HL7SDK.Cda.ICRCollection>("Qualifier", () => new CRCollection()); } }
        public global::HL7SDK.Cda.ICDCollection Translation { get { return GetOrCreate<global::HL7SDK.Cda.ICDCollection>("Translation", () => new CDCollection()); } }
        public string Code { get { return GetValue<string>("Code"); } set { SetValue("Code", value); } }
        public string CodeSystem { get { return GetValue<string>("CodeSystem"); } set { SetValue("CodeSystem", value); } }
        public string CodeSystemName { get { return GetValue<string>("CodeSystemName"); } set { SetValue("CodeSystemName", value); } }
        public string CodeSystemVersion { get { return GetValue<string>("CodeSystemVersion"); } set { SetValue("CodeSystemVersion", value); } }
        public string DisplayName { get { return GetValue<string>("DisplayName"); } set { SetValue("DisplayName", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ICD Init(object code, object codeSystem, object codeSystemName, object displayName) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("OriginalText", "originalText", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICRCollection)),
            new global::HL7SDK.PropMeta("Translation", "translation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICDCollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystem", "codeSystem", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemName", "codeSystemName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemVersion", "codeSystemVersion", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DisplayName", "displayName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ClinicalDocument : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IClinicalDocument
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IClinicalDocument); } }
        internal override string Tag { get { return "ClinicalDocument"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.III Id { get { return GetOrCreate<global::HL7SDK.Cda.III>("Id", () => new II()); } set { SetValue("Id", value); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IST Title { get { return GetOrCreate<global::HL7SDK.Cda.IST>("Title", () => new ST()); } set { SetValue("Title", value); } }
        public global::HL7SDK.Cda.ITS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.ITS>("EffectiveTime", () => new TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.ICE ConfidentialityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("ConfidentialityCode", () => new CE()); } set { SetValue("ConfidentialityCode", value); } }
        public global::HL7SDK.Cda.ICS LanguageCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("LanguageCode", () => new CS()); } set { SetValue("LanguageCode", value); } }
        public global::HL7SDK.Cda.III SetId { get { return GetOrCreate<global::HL7SDK.Cda.III>("SetId", () => new II()); } set { SetValue("SetId", value); } }
        public global::HL7SDK.Cda.IINT VersionNumber { get { return GetOrCreate<global::HL7SDK.Cda.IINT>("VersionNumber", () => new INT()); } set { SetValue("VersionNumber", value); } }
        public global::HL7SDK.Cda.IRecordTargetCollection RecordTarget { get { return GetOrCreate<global::HL7SDK.Cda.IRecordTargetCollection>("RecordTarget", () => new RecordTargetCollection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.ICustodian Custodian { get { return GetOrCreate<global::HL7SDK.Cda.ICustodian>("Custodian", () => new Custodian()); } set { SetValue("Custodian", value); } }
        public global::HL7SDK.Cda.ILegalAuthenticator LegalAuthenticator { get { return GetOrCreate<global::HL7SDK.Cda.ILegalAuthenticator>("LegalAuthenticator", () => new LegalAuthenticator()); } set { SetValue("LegalAuthenticator", value); } }
        public global::HL7SDK.Cda.IParticipant1Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant1Collection>("Participant", () => new Participant1Collection()); } }
        public global::HL7SDK.Cda.IDocumentationOfCollection DocumentationOf { get { return GetOrCreate<global::HL7SDK.Cda.IDocumentationOfCollection>("DocumentationOf", () => new DocumentationOfCollection()); } }
        public global::HL7SDK.Cda.IRelatedDocumentCollection RelatedDocument { get { return GetOrCreate<global::HL7SDK.Cda.IRelatedDocumentCollection>("RelatedDocument", () => new RelatedDocumentCollection()); } }
        public global::HL7SDK.Cda.IComponent1 ComponentOf { get { return GetOrCreate<global::HL7SDK.Cda.IComponent1>("ComponentOf", () => new Component1()); } set { SetValue("ComponentOf", value); } }
        public global::HL7SDK.Cda.IComponent2 Component { get { return GetOrCreate<global::HL7SDK.Cda.IComponent2>("Component", () => new Component2()); } set { SetValue("Component", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.III)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Title", "title", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IST)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITS)),
            new global::HL7SDK.PropMeta("ConfidentialityCode", "confidentialityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("LanguageCode", "languageCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("SetId", "setId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.III)),
            new global::HL7SDK.PropMeta("VersionNumber", "versionNumber", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IINT)),
            new global::HL7SDK.PropMeta("RecordTarget", "recordTarget", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IRecordTargetCollection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Custodian", "custodian", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICustodian)),
            new global::HL7SDK.PropMeta("LegalAuthenticator", "legalAuthenticator", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ILegalAuthenticator)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant1Collection)),
            new global::HL7SDK.PropMeta("DocumentationOf", "documentationOf", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IDocumentationOfCollection)),
            new global::HL7SDK.PropMeta("RelatedDocument", "relatedDocument", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IRelatedDocumentCollection)),
            new global::HL7SDK.PropMeta("ComponentOf", "componentOf", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IComponent1)),
            new global::HL7SDK.PropMeta("Component", "component", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IComponent2)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Component1 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IComponent1
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IComponent1); } }
        internal override string Tag { get { return "Component1"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IEncompassingEncounter EncompassingEncounter { get { return GetOrCreate<global::HL7SDK.Cda.IEncompassingEncounter>("EncompassingEncounter", () => new EncompassingEncounter()); } set { SetValue("EncompassingEncounter", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ActRelationshipHasComponent TypeCode { get { return GetValue<global::HL7SDK.Cda.ActRelationshipHasComponent>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool TypeCodeSpecified { get { return GetValue<bool>("TypeCodeSpecified"); } set { SetValue("TypeCodeSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("EncompassingEncounter", "encompassingEncounter", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEncompassingEncounter)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ActRelationshipHasComponent)),
            new global::HL7SDK.PropMeta("TypeCodeSpecified", "typeCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Component2 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IComponent2
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IComponent2); } }
        internal override string Tag { get { return "Component2"; } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IStructuredBody AsStructuredBody { get { return GetOrCreate<global::HL7SDK.Cda.IStructuredBody>("AsStructuredBody", () => new StructuredBody()); } set { SetValue("AsStructuredBody", value); } }
        public global::HL7SDK.Cda.INonXMLBody AsNonXMLBody { get { return GetOrCreate<global::HL7SDK.Cda.INonXMLBody>("AsNonXMLBody", () => new NonXMLBody()); } set { SetValue("AsNonXMLBody", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ActRelationshipHasComponent TypeCode { get { return GetValue<global::HL7SDK.Cda.ActRelationshipHasComponent>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool TypeCodeSpecified { get { return GetValue<bool>("TypeCodeSpecified"); } set { SetValue("TypeCodeSpecified", value); } }
        public bool ContextConductionInd { get { return GetValue<bool>("ContextConductionInd"); } set { SetValue("ContextConductionInd", value); } }
        public bool ContextConductionIndSpecified { get { return GetValue<bool>("ContextConductionIndSpecified"); } set { SetValue("ContextConductionIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("AsStructuredBody", "structuredBody", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStructuredBody)),
            new global::HL7SDK.PropMeta("AsNonXMLBody", "nonXMLBody", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.INonXMLBody)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ActRelationshipHasComponent)),
            new global::HL7SDK.PropMeta("TypeCodeSpecified", "typeCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionInd", "contextConductionInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionIndSpecified", "contextConductionIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Component3 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IComponent3
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IComponent3); } }
        internal override string Tag { get { return "Component3"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ISection Section { get { return GetOrCreate<global::HL7SDK.Cda.ISection>("Section", () => new Section()); } set { SetValue("Section", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ActRelationshipHasComponent TypeCode { get { return GetValue<global::HL7SDK.Cda.ActRelationshipHasComponent>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool TypeCodeSpecified { get { return GetValue<bool>("TypeCodeSpecified"); } set { SetValue("TypeCodeSpecified", value); } }
        public bool ContextConductionInd { get { return GetValue<bool>("ContextConductionInd"); } set { SetValue("ContextConductionInd", value); } }
        public bool ContextConductionIndSpecified { get { return GetValue<bool>("ContextConductionIndSpecified"); } set { SetValue("ContextConductionIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Section", "section", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ActRelationshipHasComponent)),
            new global::HL7SDK.PropMeta("TypeCodeSpecified", "typeCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionInd", "contextConductionInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionIndSpecified", "contextConductionIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Component3Collection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IComponent3Collection
    {
        public Component3Collection() : base(typeof(global::HL7SDK.Cda.IComponent3)) { }
        bool global::HL7SDK.Cda.IComponent3Collection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IComponent3Collection.Add(global::HL7SDK.Cda.IComponent3 @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IComponent3Collection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IComponent3Collection.Contains(global::HL7SDK.Cda.IComponent3 @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IComponent3Collection.IndexOf(global::HL7SDK.Cda.IComponent3 item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IComponent3Collection.Exchange(global::HL7SDK.Cda.IComponent3 item1, global::HL7SDK.Cda.IComponent3 item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IComponent3Collection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IComponent3 global::HL7SDK.Cda.IComponent3Collection.Append() { var item = new Component3(); AddItem(item); return item; }
        global::HL7SDK.Cda.IComponent3 global::HL7SDK.Cda.IComponent3Collection.FindBySectionId(string sectionId) { throw new global::System.NotSupportedException(); }
        global::HL7SDK.Cda.IComponent3 global::HL7SDK.Cda.IComponent3Collection.this[int index] { get { return (global::HL7SDK.Cda.IComponent3)List[index]; } }
        int global::HL7SDK.Cda.IComponent3Collection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IComponent3> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IComponent3>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IComponent3>(List).GetEnumerator(); }
    }
    public partial class Component4 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IComponent4
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IComponent4); } }
        internal override string Tag { get { return "Component4"; } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IINT SequenceNumber { get { return GetOrCreate<global::HL7SDK.Cda.IINT>("SequenceNumber", () => new INT()); } set { SetValue("SequenceNumber", value); } }
        public global::HL7SDK.Cda.IBL SeperatableInd { get { return GetOrCreate<global::HL7SDK.Cda.IBL>("SeperatableInd", () => new BL()); } set { SetValue("SeperatableInd", value); } }
        public global::HL7SDK.Cda.IAct AsAct { get { return GetOrCreate<global::HL7SDK.Cda.IAct>("AsAct", () => new Act()); } set { SetValue("AsAct", value); } }
        public global::HL7SDK.Cda.ISubstanceAdministration AsSubstanceAdministration { get { return GetOrCreate<global::HL7SDK.Cda.ISubstanceAdministration>("AsSubstanceAdministration", () => new SubstanceAdministration()); } set { SetValue("AsSubstanceAdministration", value); } }
        public global::HL7SDK.Cda.IOrganizer AsOrganizer { get { return GetOrCreate<global::HL7SDK.Cda.IOrganizer>("AsOrganizer", () => new Organizer()); } set { SetValue("AsOrganizer", value); } }
        public global::HL7SDK.Cda.IProcedure AsProcedure { get { return GetOrCreate<global::HL7SDK.Cda.IProcedure>("AsProcedure", () => new Procedure()); } set { SetValue("AsProcedure", value); } }
        public global::HL7SDK.Cda.IEncounter AsEncounter { get { return GetOrCreate<global::HL7SDK.Cda.IEncounter>("AsEncounter", () => new Encounter()); } set { SetValue("AsEncounter", value); } }
        public global::HL7SDK.Cda.ISupply AsSupply { get { return GetOrCreate<global::HL7SDK.Cda.ISupply>("AsSupply", () => new Supply()); } set { SetValue("AsSupply", value); } }
        public global::HL7SDK.Cda.IRegionOfInterest AsRegionOfInterest { get { return GetOrCreate<global::HL7SDK.Cda.IRegionOfInterest>("AsRegionOfInterest", () => new RegionOfInterest()); } set { SetValue("AsRegionOfInterest", value); } }
        public global::HL7SDK.Cda.IObservation AsObservation { get { return GetOrCreate<global::HL7SDK.Cda.IObservation>("AsObservation", () => new Observation()); } set { SetValue("AsObservation", value); } }
        public global::HL7SDK.Cda.IObservationMedia AsObservationMedia { get { return GetOrCreate<global::HL7SDK.Cda.IObservationMedia>("AsObservationMedia", () => new ObservationMedia()); } set { SetValue("AsObservationMedia", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ActRelationshipHasComponent TypeCode { get { return GetValue<global::HL7SDK.Cda.ActRelationshipHasComponent>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool TypeCodeSpecified { get { return GetValue<bool>("TypeCodeSpecified"); } set { SetValue("TypeCodeSpecified", value); } }
        public bool ContextConductionInd { get { return GetValue<bool>("ContextConductionInd"); } set { SetValue("ContextConductionInd", value); } }
        public bool ContextConductionIndSpecified { get { return GetValue<bool>("ContextConductionIndSpecified"); } set { SetValue("ContextConductionIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("SequenceNumber", "sequenceNumber", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IINT)),
            new global::HL7SDK.PropMeta("SeperatableInd", "seperatableInd", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IBL)),
            new global::HL7SDK.PropMeta("AsAct", "act", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAct)),
            new global::HL7SDK.PropMeta("AsSubstanceAdministration", "substanceAdministration", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubstanceAdministration)),
            new global::HL7SDK.PropMeta("AsOrganizer", "organizer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganizer)),
            new global::HL7SDK.PropMeta("AsProcedure", "procedure", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IProcedure)),
            new global::HL7SDK.PropMeta("AsEncounter", "encounter", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEncounter)),
            new global::HL7SDK.PropMeta("AsSupply", "supply", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISupply)),
            new global::HL7SDK.PropMeta("AsRegionOfInterest", "regionOfInterest", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IRegionOfInterest)),
            new global::HL7SDK.PropMeta("AsObservation", "observation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IObservation)),
            new global::HL7SDK.PropMeta("AsObservationMedia", "observationMedia", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IObservationMedia)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ActRelationshipHasComponent)),
            new global::HL7SDK.PropMeta("TypeCodeSpecified", "typeCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionInd", "contextConductionInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionIndSpecified", "contextConductionIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Component4Collection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IComponent4Collection
    {
        public Component4Collection() : base(typeof(global::HL7SDK.Cda.IComponent4)) { }
        bool global::HL7SDK.Cda.IComponent4Collection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IComponent4Collection.Add(global::HL7SDK.Cda.IComponent4 @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IComponent4Collection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IComponent4Collection.Contains(global::HL7SDK.Cda.IComponent4 @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IComponent4Collection.IndexOf(global::HL7SDK.Cda.IComponent4 item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IComponent4Collection.Exchange(global::HL7SDK.Cda.IComponent4 item1, global::HL7SDK.Cda.IComponent4 item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IComponent4Collection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IComponent4 global::HL7SDK.Cda.IComponent4Collection.Append() { var item = new Component4(); AddItem(item); return item; }
        global::HL7SDK.Cda.IComponent4 global::HL7SDK.Cda.IComponent4Collection.this[int index] { get { return (global::HL7SDK.Cda.IComponent4)List[index]; } }
        int global::HL7SDK.Cda.IComponent4Collection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IComponent4> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IComponent4>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IComponent4>(List).GetEnumerator(); }
    }
    public partial class Component5 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IComponent5
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IComponent5); } }
        internal override string Tag { get { return "Component5"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ISection Section { get { return GetOrCreate<global::HL7SDK.Cda.ISection>("Section", () => new Section()); } set { SetValue("Section", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ActRelationshipHasComponent TypeCode { get { return GetValue<global::HL7SDK.Cda.ActRelationshipHasComponent>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool TypeCodeSpecified { get { return GetValue<bool>("TypeCodeSpecified"); } set { SetValue("TypeCodeSpecified", value); } }
        public bool ContextConductionInd { get { return GetValue<bool>("ContextConductionInd"); } set { SetValue("ContextConductionInd", value); } }
        public bool ContextConductionIndSpecified { get { return GetValue<bool>("ContextConductionIndSpecified"); } set { SetValue("ContextConductionIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Section", "section", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ActRelationshipHasComponent)),
            new global::HL7SDK.PropMeta("TypeCodeSpecified", "typeCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionInd", "contextConductionInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionIndSpecified", "contextConductionIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Component5Collection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IComponent5Collection
    {
        public Component5Collection() : base(typeof(global::HL7SDK.Cda.IComponent5)) { }
        bool global::HL7SDK.Cda.IComponent5Collection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IComponent5Collection.Add(global::HL7SDK.Cda.IComponent5 @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IComponent5Collection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IComponent5Collection.Contains(global::HL7SDK.Cda.IComponent5 @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IComponent5Collection.IndexOf(global::HL7SDK.Cda.IComponent5 item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IComponent5Collection.Exchange(global::HL7SDK.Cda.IComponent5 item1, global::HL7SDK.Cda.IComponent5 item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IComponent5Collection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IComponent5 global::HL7SDK.Cda.IComponent5Collection.Append() { var item = new Component5(); AddItem(item); return item; }
        global::HL7SDK.Cda.IComponent5 global::HL7SDK.Cda.IComponent5Collection.this[int index] { get { return (global::HL7SDK.Cda.IComponent5)List[index]; } }
        int global::HL7SDK.Cda.IComponent5Collection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IComponent5> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IComponent5>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IComponent5>(List).GetEnumerator(); }
    }
    public partial class Consumable : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IConsumable
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IConsumable); } }
        internal override string Tag { get { return "Consumable"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IManufacturedProduct ManufacturedProduct { get { return GetOrCreate<global::HL7SDK.Cda.IManufacturedProduct>("ManufacturedProduct", () => new ManufacturedProduct()); } set { SetValue("ManufacturedProduct", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("ManufacturedProduct", "manufacturedProduct", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IManufacturedProduct)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Criterion : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ICriterion
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ICriterion); } }
        internal override string Tag { get { return "Criterion"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        public global::HL7SDK.Cda.IANY Value { get { return GetValue<global::HL7SDK.Cda.IANY>("Value"); } set { SetValue("Value", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IANY)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Custodian : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ICustodian
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ICustodian); } }
        internal override string Tag { get { return "Custodian"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IAssignedCustodian AssignedCustodian { get { return GetOrCreate<global::HL7SDK.Cda.IAssignedCustodian>("AssignedCustodian", () => new AssignedCustodian()); } set { SetValue("AssignedCustodian", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("AssignedCustodian", "assignedCustodian", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAssignedCustodian)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class CustodianOrganization : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ICustodianOrganization
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ICustodianOrganization); } }
        internal override string Tag { get { return "CustodianOrganization"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ION Name { get { return GetOrCreate<global::HL7SDK.Cda.ION>("Name", () => new ON()); } set { SetValue("Name", value); } }
        public global::HL7SDK.Cda.ITEL Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Telecom", () => new TEL()); } set { SetValue("Telecom", value); } }
        public global::HL7SDK.Cda.IAD Addr { get { return GetOrCreate<global::HL7SDK.Cda.IAD>("Addr", () => new AD()); } set { SetValue("Addr", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ION)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAD)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Device : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IDevice
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IDevice); } }
        internal override string Tag { get { return "Device"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.ISC ManufacturerModelName { get { return GetOrCreate<global::HL7SDK.Cda.ISC>("ManufacturerModelName", () => new SC()); } set { SetValue("ManufacturerModelName", value); } }
        public global::HL7SDK.Cda.ISC SoftwareName { get { return GetOrCreate<global::HL7SDK.Cda.ISC>("SoftwareName", () => new SC()); } set { SetValue("SoftwareName", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.EntityClassDevice ClassCode { get { return GetValue<global::HL7SDK.Cda.EntityClassDevice>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("ManufacturerModelName", "manufacturerModelName", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISC)),
            new global::HL7SDK.PropMeta("SoftwareName", "softwareName", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISC)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.EntityClassDevice)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class DocumentationOf : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IDocumentationOf
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IDocumentationOf); } }
        internal override string Tag { get { return "DocumentationOf"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IServiceEvent ServiceEvent { get { return GetOrCreate<global::HL7SDK.Cda.IServiceEvent>("ServiceEvent", () => new ServiceEvent()); } set { SetValue("ServiceEvent", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("ServiceEvent", "serviceEvent", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IServiceEvent)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class DocumentationOfCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IDocumentationOfCollection
    {
        public DocumentationOfCollection() : base(typeof(global::HL7SDK.Cda.IDocumentationOf)) { }
        bool global::HL7SDK.Cda.IDocumentationOfCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IDocumentationOfCollection.Add(global::HL7SDK.Cda.IDocumentationOf @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IDocumentationOfCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IDocumentationOfCollection.Contains(global::HL7SDK.Cda.IDocumentationOf @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IDocumentationOfCollection.IndexOf(global::HL7SDK.Cda.IDocumentationOf item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IDocumentationOfCollection.Exchange(global::HL7SDK.Cda.IDocumentationOf item1, global::HL7SDK.Cda.IDocumentationOf item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IDocumentationOfCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IDocumentationOf global::HL7SDK.Cda.IDocumentationOfCollection.Append() { var item = new DocumentationOf(); AddItem(item); return item; }
        global::HL7SDK.Cda.IDocumentationOf global::HL7SDK.Cda.IDocumentationOfCollection.this[int index] { get { return (global::HL7SDK.Cda.IDocumentationOf)List[index]; } }
        int global::HL7SDK.Cda.IDocumentationOfCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IDocumentationOf> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IDocumentationOf>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IDocumentationOf>(List).GetEnumerator(); }
    }
    public partial class ED : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IED
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IED); } }
        internal override string Tag { get { return "ED"; } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class EN : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IEN
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IEN); } }
        internal override string Tag { get { return "EN"; } }
        public global::HL7SDK.Cda.IENXPCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IENXPCollection>("Items", () => new ENXPCollection()); } }
        public global::HL7SDK.Cda.IIVL_TS ValidTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("ValidTime", () => new IVL_TS()); } set { SetValue("ValidTime", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string Use { get { return GetValue<string>("Use"); } set { SetValue("Use", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IENXPCollection)),
            new global::HL7SDK.PropMeta("ValidTime", "validTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Use", "use", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ENXPCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IENXPCollection
    {
        public ENXPCollection() : base(typeof(global::HL7SDK.Cda.IENXP)) { }
        bool global::HL7SDK.Cda.IENXPCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IENXPCollection.Add(global::HL7SDK.Cda.IENXP @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IENXPCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IENXPCollection.Contains(global::HL7SDK.Cda.IENXP @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IENXPCollection.IndexOf(global::HL7SDK.Cda.IENXP item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IENXPCollection.Exchange(global::HL7SDK.Cda.IENXP item1, global::HL7SDK.Cda.IENXP item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IENXPCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IENXP global::HL7SDK.Cda.IENXPCollection.Append() { throw new global::System.NotSupportedException(); }
        global::HL7SDK.Cda.IENXP global::HL7SDK.Cda.IENXPCollection.this[int index] { get { return (global::HL7SDK.Cda.IENXP)List[index]; } }
        int global::HL7SDK.Cda.IENXPCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IENXP> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IENXP>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IENXP>(List).GetEnumerator(); }
    }
    public partial class EncompassingEncounter : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IEncompassingEncounter
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IEncompassingEncounter); } }
        internal override string Tag { get { return "EncompassingEncounter"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.ICE DischargeDispositionCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("DischargeDispositionCode", () => new CE()); } set { SetValue("DischargeDispositionCode", value); } }
        public global::HL7SDK.Cda.IResponsibleParty ResponsibleParty { get { return GetOrCreate<global::HL7SDK.Cda.IResponsibleParty>("ResponsibleParty", () => new ResponsibleParty()); } set { SetValue("ResponsibleParty", value); } }
        public global::HL7SDK.Cda.IEncounterParticipantCollection EncounterParticipant { get { return GetOrCreate<global::HL7SDK.Cda.IEncounterParticipantCollection>("EncounterParticipant", () => new EncounterParticipantCollection()); } }
        public global::HL7SDK.Cda.ILocation Location { get { return GetOrCreate<global::HL7SDK.Cda.ILocation>("Location", () => new Location()); } set { SetValue("Location", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("DischargeDispositionCode", "dischargeDispositionCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("ResponsibleParty", "responsibleParty", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IResponsibleParty)),
            new global::HL7SDK.PropMeta("EncounterParticipant", "encounterParticipant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEncounterParticipantCollection)),
            new global::HL7SDK.PropMeta("Location", "location", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ILocation)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Encounter : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IEncounter
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IEncounter); } }
        internal override string Tag { get { return "Encounter"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.ICS StatusCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("StatusCode", () => new CS()); } set { SetValue("StatusCode", value); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.ICE PriorityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("PriorityCode", () => new CE()); } set { SetValue("PriorityCode", value); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.ISpecimenCollection Specimen { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenCollection>("Specimen", () => new SpecimenCollection()); } }
        public global::HL7SDK.Cda.IPerformer2Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer2Collection>("Performer", () => new Performer2Collection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IParticipant2Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant2Collection>("Participant", () => new Participant2Collection()); } }
        public global::HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship { get { return GetOrCreate<global::HL7SDK.Cda.IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection()); } }
        public global::HL7SDK.Cda.IReferenceCollection Reference { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceCollection>("Reference", () => new ReferenceCollection()); } }
        public global::HL7SDK.Cda.IPreconditionCollection Precondition { get { return GetOrCreate<global::HL7SDK.Cda.IPreconditionCollection>("Precondition", () => new PreconditionCollection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public global::HL7SDK.Cda.x_DocumentEncounterMood MoodCode { get { return GetValue<global::HL7SDK.Cda.x_DocumentEncounterMood>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("StatusCode", "statusCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("PriorityCode", "priorityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Specimen", "specimen", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenCollection)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer2Collection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant2Collection)),
            new global::HL7SDK.PropMeta("EntryRelationship", "entryRelationship", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntryRelationshipCollection)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceCollection)),
            new global::HL7SDK.PropMeta("Precondition", "precondition", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPreconditionCollection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_DocumentEncounterMood)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class EncounterParticipant : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IEncounterParticipant
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IEncounterParticipant); } }
        internal override string Tag { get { return "EncounterParticipant"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIVL_TS Time { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("Time", () => new IVL_TS()); } set { SetValue("Time", value); } }
        public global::HL7SDK.Cda.IAssignedEntity AssignedEntity { get { return GetOrCreate<global::HL7SDK.Cda.IAssignedEntity>("AssignedEntity", () => new AssignedEntity()); } set { SetValue("AssignedEntity", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.x_EncounterParticipant TypeCode { get { return GetValue<global::HL7SDK.Cda.x_EncounterParticipant>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Time", "time", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("AssignedEntity", "assignedEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAssignedEntity)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_EncounterParticipant)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class EncounterParticipantCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IEncounterParticipantCollection
    {
        public EncounterParticipantCollection() : base(typeof(global::HL7SDK.Cda.IEncounterParticipant)) { }
        bool global::HL7SDK.Cda.IEncounterParticipantCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IEncounterParticipantCollection.Add(global::HL7SDK.Cda.IEncounterParticipant @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IEncounterParticipantCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IEncounterParticipantCollection.Contains(global::HL7SDK.Cda.IEncounterParticipant @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IEncounterParticipantCollection.IndexOf(global::HL7SDK.Cda.IEncounterParticipant item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IEncounterParticipantCollection.Exchange(global::HL7SDK.Cda.IEncounterParticipant item1, global::HL7SDK.Cda.IEncounterParticipant item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IEncounterParticipantCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IEncounterParticipant global::HL7SDK.Cda.IEncounterParticipantCollection.Append() { var item = new EncounterParticipant(); AddItem(item); return item; }
        global::HL7SDK.Cda.IEncounterParticipant global::HL7SDK.Cda.IEncounterParticipantCollection.this[int index] { get { return (global::HL7SDK.Cda.IEncounterParticipant)List[index]; } }
        int global::HL7SDK.Cda.IEncounterParticipantCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IEncounterParticipant> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IEncounterParticipant>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IEncounterParticipant>(List).GetEnumerator(); }
    }
    public partial class Entity : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IEntity
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IEntity); } }
        internal override string Tag { get { return "Entity"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Desc { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Desc", () => new ED()); } set { SetValue("Desc", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Desc", "desc", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Entry : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IEntry
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IEntry); } }
        internal override string Tag { get { return "Entry"; } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IObservationMedia AsObservationMedia { get { return GetOrCreate<global::HL7SDK.Cda.IObservationMedia>("AsObservationMedia", () => new ObservationMedia()); } set { SetValue("AsObservationMedia", value); } }
        public global::HL7SDK.Cda.IAct AsAct { get { return GetOrCreate<global::HL7SDK.Cda.IAct>("AsAct", () => new Act()); } set { SetValue("AsAct", value); } }
        public global::HL7SDK.Cda.IOrganizer AsOrganizer { get { return GetOrCreate<global::HL7SDK.Cda.IOrganizer>("AsOrganizer", () => new Organizer()); } set { SetValue("AsOrganizer", value); } }
        public global::HL7SDK.Cda.IProcedure AsProcedure { get { return GetOrCreate<global::HL7SDK.Cda.IProcedure>("AsProcedure", () => new Procedure()); } set { SetValue("AsProcedure", value); } }
        public global::HL7SDK.Cda.IRegionOfInterest AsRegionOfInterest { get { return GetOrCreate<global::HL7SDK.Cda.IRegionOfInterest>("AsRegionOfInterest", () => new RegionOfInterest()); } set { SetValue("AsRegionOfInterest", value); } }
        public global::HL7SDK.Cda.IObservation AsObservation { get { return GetOrCreate<global::HL7SDK.Cda.IObservation>("AsObservation", () => new Observation()); } set { SetValue("AsObservation", value); } }
        public global::HL7SDK.Cda.ISupply AsSupply { get { return GetOrCreate<global::HL7SDK.Cda.ISupply>("AsSupply", () => new Supply()); } set { SetValue("AsSupply", value); } }
        public global::HL7SDK.Cda.ISubstanceAdministration AsSubstanceAdministration { get { return GetOrCreate<global::HL7SDK.Cda.ISubstanceAdministration>("AsSubstanceAdministration", () => new SubstanceAdministration()); } set { SetValue("AsSubstanceAdministration", value); } }
        public global::HL7SDK.Cda.IEncounter AsEncounter { get { return GetOrCreate<global::HL7SDK.Cda.IEncounter>("AsEncounter", () => new Encounter()); } set { SetValue("AsEncounter", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.x_ActRelationshipEntry TypeCode { get { return GetValue<global::HL7SDK.Cda.x_ActRelationshipEntry>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool ContextConductionInd { get { return GetValue<bool>("ContextConductionInd"); } set { SetValue("ContextConductionInd", value); } }
        public bool ContextConductionIndSpecified { get { return GetValue<bool>("ContextConductionIndSpecified"); } set { SetValue("ContextConductionIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("AsObservationMedia", "observationMedia", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IObservationMedia)),
            new global::HL7SDK.PropMeta("AsAct", "act", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAct)),
            new global::HL7SDK.PropMeta("AsOrganizer", "organizer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganizer)),
            new global::HL7SDK.PropMeta("AsProcedure", "procedure", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IProcedure)),
            new global::HL7SDK.PropMeta("AsRegionOfInterest", "regionOfInterest", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IRegionOfInterest)),
            new global::HL7SDK.PropMeta("AsObservation", "observation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IObservation)),
            new global::HL7SDK.PropMeta("AsSupply", "supply", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISupply)),
            new global::HL7SDK.PropMeta("AsSubstanceAdministration", "substanceAdministration", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubstanceAdministration)),
            new global::HL7SDK.PropMeta("AsEncounter", "encounter", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEncounter)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_ActRelationshipEntry)),
            new global::HL7SDK.PropMeta("ContextConductionInd", "contextConductionInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionIndSpecified", "contextConductionIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class EntryCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IEntryCollection
    {
        public EntryCollection() : base(typeof(global::HL7SDK.Cda.IEntry)) { }
        bool global::HL7SDK.Cda.IEntryCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IEntryCollection.Add(global::HL7SDK.Cda.IEntry @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IEntryCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IEntryCollection.Contains(global::HL7SDK.Cda.IEntry @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IEntryCollection.IndexOf(global::HL7SDK.Cda.IEntry item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IEntryCollection.Exchange(global::HL7SDK.Cda.IEntry item1, global::HL7SDK.Cda.IEntry item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IEntryCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IEntry global::HL7SDK.Cda.IEntryCollection.Append() { var item = new Entry(); AddItem(item); return item; }
        global::HL7SDK.Cda.IEntry global::HL7SDK.Cda.IEntryCollection.this[int index] { get { return (global::HL7SDK.Cda.IEntry)List[index]; } }
        int global::HL7SDK.Cda.IEntryCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IEntry> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IEntry>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IEntry>(List).GetEnumerator(); }
    }
    public partial class EntryRelationship : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IEntryRelationship
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IEntryRelationship); } }
        internal override string Tag { get { return "EntryRelationship"; } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IINT SequenceNumber { get { return GetOrCreate<global::HL7SDK.Cda.IINT>("SequenceNumber", () => new INT()); } set { SetValue("SequenceNumber", value); } }
        public global::HL7SDK.Cda.IBL SeperatableInd { get { return GetOrCreate<global::HL7SDK.Cda.IBL>("SeperatableInd", () => new BL()); } set { SetValue("SeperatableInd", value); } }
        public global::HL7SDK.Cda.IRegionOfInterest AsRegionOfInterest { get { return GetOrCreate<global::HL7SDK.Cda.IRegionOfInterest>("AsRegionOfInterest", () => new RegionOfInterest()); } set { SetValue("AsRegionOfInterest", value); } }
        public global::HL7SDK.Cda.ISupply AsSupply { get { return GetOrCreate<global::HL7SDK.Cda.ISupply>("AsSupply", () => new Supply()); } set { SetValue("AsSupply", value); } }
        public global::HL7SDK.Cda.IObservation AsObservation { get { return GetOrCreate<global::HL7SDK.Cda.IObservation>("AsObservation", () => new Observation()); } set { SetValue("AsObservation", value); } }
        public global::HL7SDK.Cda.IObservationMedia AsObservationMedia { get { return GetOrCreate<global::HL7SDK.Cda.IObservationMedia>("AsObservationMedia", () => new ObservationMedia()); } set { SetValue("AsObservationMedia", value); } }
        public global::HL7SDK.Cda.IAct AsAct { get { return GetOrCreate<global::HL7SDK.Cda.IAct>("AsAct", () => new Act()); } set { SetValue("AsAct", value); } }
        public global::HL7SDK.Cda.IEncounter AsEncounter { get { return GetOrCreate<global::HL7SDK.Cda.IEncounter>("AsEncounter", () => new Encounter()); } set { SetValue("AsEncounter", value); } }
        public global::HL7SDK.Cda.ISubstanceAdministration AsSubstanceAdministration { get { return GetOrCreate<global::HL7SDK.Cda.ISubstanceAdministration>("AsSubstanceAdministration", () => new SubstanceAdministration()); } set { SetValue("AsSubstanceAdministration", value); } }
        public global::HL7SDK.Cda.IOrganizer AsOrganizer { get { return GetOrCreate<global::HL7SDK.Cda.IOrganizer>("AsOrganizer", () => new Organizer()); } set { SetValue("AsOrganizer", value); } }
        public global::HL7SDK.Cda.IProcedure AsProcedure { get { return GetOrCreate<global::HL7SDK.Cda.IProcedure>("AsProcedure", () => new Procedure()); } set { SetValue("AsProcedure", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.x_ActRelationshipEntryRelationship TypeCode { get { return GetValue<global::HL7SDK.Cda.x_ActRelationshipEntryRelationship>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool InversionInd { get { return GetValue<bool>("InversionInd"); } set { SetValue("InversionInd", value); } }
        public bool InversionIndSpecified { get { return GetValue<bool>("InversionIndSpecified"); } set { SetValue("InversionIndSpecified", value); } }
        public bool ContextConductionInd { get { return GetValue<bool>("ContextConductionInd"); } set { SetValue("ContextConductionInd", value); } }
        public bool NegationInd { get { return GetValue<bool>("NegationInd"); } set { SetValue("NegationInd", value); } }
        public bool NegationIndSpecified { get { return GetValue<bool>("NegationIndSpecified"); } set { SetValue("NegationIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("SequenceNumber", "sequenceNumber", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IINT)),
            new global::HL7SDK.PropMeta("SeperatableInd", "seperatableInd", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IBL)),
            new global::HL7SDK.PropMeta("AsRegionOfInterest", "regionOfInterest", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IRegionOfInterest)),
            new global::HL7SDK.PropMeta("AsSupply", "supply", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISupply)),
            new global::HL7SDK.PropMeta("AsObservation", "observation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IObservation)),
            new global::HL7SDK.PropMeta("AsObservationMedia", "observationMedia", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IObservationMedia)),
            new global::HL7SDK.PropMeta("AsAct", "act", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAct)),
            new global::HL7SDK.PropMeta("AsEncounter", "encounter", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEncounter)),
            new global::HL7SDK.PropMeta("AsSubstanceAdministration", "substanceAdministration", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubstanceAdministration)),
            new global::HL7SDK.PropMeta("AsOrganizer", "organizer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganizer)),
            new global::HL7SDK.PropMeta("AsProcedure", "procedure", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IProcedure)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_ActRelationshipEntryRelationship)),
            new global::HL7SDK.PropMeta("InversionInd", "inversionInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("InversionIndSpecified", "inversionIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextConductionInd", "contextConductionInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("NegationInd", "negationInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("NegationIndSpecified", "negationIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class EntryRelationshipCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IEntryRelationshipCollection
    {
        public EntryRelationshipCollection() : base(typeof(global::HL7SDK.Cda.IEntryRelationship)) { }
        bool global::HL7SDK.Cda.IEntryRelationshipCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IEntryRelationshipCollection.Add(global::HL7SDK.Cda.IEntryRelationship @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IEntryRelationshipCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IEntryRelationshipCollection.Contains(global::HL7SDK.Cda.IEntryRelationship @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IEntryRelationshipCollection.IndexOf(global::HL7SDK.Cda.IEntryRelationship item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IEntryRelationshipCollection.Exchange(global::HL7SDK.Cda.IEntryRelationship item1, global::HL7SDK.Cda.IEntryRelationship item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IEntryRelationshipCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IEntryRelationship global::HL7SDK.Cda.IEntryRelationshipCollection.Append() { var item = new EntryRelationship(); AddItem(item); return item; }
        global::HL7SDK.Cda.IEntryRelationship global::HL7SDK.Cda.IEntryRelationshipCollection.this[int index] { get { return (global::HL7SDK.Cda.IEntryRelationship)List[index]; } }
        int global::HL7SDK.Cda.IEntryRelationshipCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IEntryRelationship> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IEntryRelationship>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IEntryRelationship>(List).GetEnumerator(); }
    }
    public partial class ExternalAct : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IExternalAct
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IExternalAct); } }
        internal override string Tag { get { return "ExternalAct"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ExternalDocument : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IExternalDocument
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IExternalDocument); } }
        internal override string Tag { get { return "ExternalDocument"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.III SetId { get { return GetOrCreate<global::HL7SDK.Cda.III>("SetId", () => new II()); } set { SetValue("SetId", value); } }
        public global::HL7SDK.Cda.IINT VersionNumber { get { return GetOrCreate<global::HL7SDK.Cda.IINT>("VersionNumber", () => new INT()); } set { SetValue("VersionNumber", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("SetId", "setId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.III)),
            new global::HL7SDK.PropMeta("VersionNumber", "versionNumber", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IINT)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ExternalObservation : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IExternalObservation
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IExternalObservation); } }
        internal override string Tag { get { return "ExternalObservation"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ExternalProcedure : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IExternalProcedure
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IExternalProcedure); } }
        internal override string Tag { get { return "ExternalProcedure"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Guardian : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IGuardian
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IGuardian); } }
        internal override string Tag { get { return "Guardian"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IADCollection Addr { get { return GetOrCreate<global::HL7SDK.Cda.IADCollection>("Addr", () => new ADCollection()); } }
        public global::HL7SDK.Cda.ITELCollection Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITELCollection>("Telecom", () => new TELCollection()); } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.IPerson AsPerson { get { return GetOrCreate<global::HL7SDK.Cda.IPerson>("AsPerson", () => new Person()); } set { SetValue("AsPerson", value); } }
        public global::HL7SDK.Cda.IOrganization AsOrganization { get { return GetOrCreate<global::HL7SDK.Cda.IOrganization>("AsOrganization", () => new Organization()); } set { SetValue("AsOrganization", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IADCollection)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITELCollection)),
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("AsPerson", "assignedPerson", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerson)),
            new global::HL7SDK.PropMeta("AsOrganization", "organization", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganization)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class GuardianCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IGuardianCollection
    {
        public GuardianCollection() : base(typeof(global::HL7SDK.Cda.IGuardian)) { }
        bool global::HL7SDK.Cda.IGuardianCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IGuardianCollection.Add(global::HL7SDK.Cda.IGuardian @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IGuardianCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IGuardianCollection.Contains(global::HL7SDK.Cda.IGuardian @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IGuardianCollection.IndexOf(global::HL7SDK.Cda.IGuardian item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IGuardianCollection.Exchange(global::HL7SDK.Cda.IGuardian item1, global::HL7SDK.Cda.IGuardian item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IGuardianCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IGuardian global::HL7SDK.Cda.IGuardianCollection.Append() { var item = new Guardian(); AddItem(item); return item; }
        global::HL7SDK.Cda.IGuardian global::HL7SDK.Cda.IGuardianCollection.this[int index] { get { return (global::HL7SDK.Cda.IGuardian)List[index]; } }
        int global::HL7SDK.Cda.IGuardianCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IGuardian> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IGuardian>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IGuardian>(List).GetEnumerator(); }
    }
    public partial class HealthCareFacility : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IHealthCareFacility
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IHealthCareFacility); } }
        internal override string Tag { get { return "HealthCareFacility"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IPlace Location { get { return GetOrCreate<global::HL7SDK.Cda.IPlace>("Location", () => new Place()); } set { SetValue("Location", value); } }
        public global::HL7SDK.Cda.IOrganization ServiceProviderOrganization { get { return GetOrCreate<global::HL7SDK.Cda.IOrganization>("ServiceProviderOrganization", () => new Organization()); } set { SetValue("ServiceProviderOrganization", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.RoleClassServiceDeliveryLocation ClassCode { get { return GetValue<global::HL7SDK.Cda.RoleClassServiceDeliveryLocation>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Location", "location", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPlace)),
            new global::HL7SDK.PropMeta("ServiceProviderOrganization", "serviceProviderOrganization", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganization)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.RoleClassServiceDeliveryLocation)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class II : global::HL7SDK.HL73Object, global::HL7SDK.Cda.III
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.III); } }
        internal override string Tag { get { return "II"; } }
        public string Root { get { return GetValue<string>("Root"); } set { SetValue("Root", value); } }
        public string Extension { get { return GetValue<string>("Extension"); } set { SetValue("Extension", value); } }
        public string AssigningAuthorityName { get { return GetValue<string>("AssigningAuthorityName"); } set { SetValue("AssigningAuthorityName", value); } }
        public bool Displayable { get { return GetValue<bool>("Displayable"); } set { SetValue("Displayable", value); } }
        public bool DisplayableSpecified { get { return GetValue<bool>("DisplayableSpecified"); } set { SetValue("DisplayableSpecified", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.III Init(object root, object extension, object assigningAuthorityName) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Root", "root", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Extension", "extension", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("AssigningAuthorityName", "assigningAuthorityName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Displayable", "displayable", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("DisplayableSpecified", "displayableSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class IICollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IIICollection
    {
        public IICollection() : base(typeof(global::HL7SDK.Cda.III)) { }
        bool global::HL7SDK.Cda.IIICollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IIICollection.Add(global::HL7SDK.Cda.III @value) { AddItem(@value); }
        global::HL7SDK.Cda.III global::HL7SDK.Cda.IIICollection.Append() { var item = new II(); AddItem(item); return item; }
        void global::HL7SDK.Cda.IIICollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IIICollection.Contains(global::HL7SDK.Cda.III @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IIICollection.IndexOf(global::HL7SDK.Cda.III item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IIICollection.Exchange(global::HL7SDK.Cda.III item1, global::HL7SDK.Cda.III item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IIICollection.GetEnumerator() { return List.GetEnumerator(); }
        string global::HL7SDK.Cda.IIICollection.Find(string root) { throw new global::System.NotSupportedException(); }
        global::HL7SDK.Cda.III global::HL7SDK.Cda.IIICollection.this[int index] { get { return (global::HL7SDK.Cda.III)List[index]; } }
        int global::HL7SDK.Cda.IIICollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.III> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.III>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.III>(List).GetEnumerator(); }
    }
    public partial class INT : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IINT
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IINT); } }
        internal override string Tag { get { return "INT"; } }
        public int Value { get { return GetValue<int>("Value"); } set { SetValue("Value", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.IINT Init(int @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(int)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class INTCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IINTCollection
    {
        public INTCollection() : base(typeof(global::HL7SDK.Cda.IINT)) { }
        bool global::HL7SDK.Cda.IINTCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IINTCollection.Add(global::HL7SDK.Cda.IINT @value) { AddItem(@value); }
        global::HL7SDK.Cda.IINT global::HL7SDK.Cda.IINTCollection.Append() { var item = new INT(); AddItem(item); return item; }
        void global::HL7SDK.Cda.IINTCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IINTCollection.Contains(global::HL7SDK.Cda.IINT @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IINTCollection.IndexOf(global::HL7SDK.Cda.IINT item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IINTCollection.Exchange(global::HL7SDK.Cda.IINT item1, global::HL7SDK.Cda.IINT item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IINTCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IINT global::HL7SDK.Cda.IINTCollection.this[int index] { get { return (global::HL7SDK.Cda.IINT)List[index]; } }
        int global::HL7SDK.Cda.IINTCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IINT> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IINT>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IINT>(List).GetEnumerator(); }
    }
    public partial class IVL_INT : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IIVL_INT
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IIVL_INT); } }
        internal override string Tag { get { return "IVL_INT"; } }
        public global::HL7SDK.Cda.IINT Center { get { return GetOrCreate<global::HL7SDK.Cda.IINT>("Center", () => new INT()); } }
        public global::HL7SDK.Cda.IIVXB_INT High { get { return GetOrCreate<global::HL7SDK.Cda.IIVXB_INT>("High", () => new IVXB_INT()); } }
        public global::HL7SDK.Cda.IIVXB_INT Low { get { return GetOrCreate<global::HL7SDK.Cda.IIVXB_INT>("Low", () => new IVXB_INT()); } }
        public int Value { get { return GetValue<int>("Value"); } set { SetValue("Value", value); } }
        public global::HL7SDK.Cda.IINT Width { get { return GetOrCreate<global::HL7SDK.Cda.IINT>("Width", () => new INT()); } }
        public global::HL7SDK.Cda.IINTCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IINTCollection>("Items", () => new INTCollection()); } }
        public global::HL7SDK.Cda.SetOperator Operator { get { return GetValue<global::HL7SDK.Cda.SetOperator>("Operator"); } set { SetValue("Operator", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public void Reset() { throw new global::System.NotSupportedException(); }
        public global::HL7SDK.Cda.IIVL_INT Init(int Value, global::HL7SDK.Cda.IIVXB_INT low, global::HL7SDK.Cda.IIVXB_INT high, global::HL7SDK.Cda.IINT width, global::HL7SDK.Cda.IINT center) { throw new global::System.NotSupportedException(); }
        public global::HL7SDK.Cda.IINT Init(int @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Center", "center", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IINT)),
            new global::HL7SDK.PropMeta("High", "high", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVXB_INT)),
            new global::HL7SDK.PropMeta("Low", "low", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVXB_INT)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(int)),
            new global::HL7SDK.PropMeta("Width", "width", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IINT)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IINTCollection)),
            new global::HL7SDK.PropMeta("Operator", "operator", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.SetOperator)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class IVL_PQ : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IIVL_PQ
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IIVL_PQ); } }
        internal override string Tag { get { return "IVL_PQ"; } }
        public global::HL7SDK.Cda.IPQ Center { get { return GetOrCreate<global::HL7SDK.Cda.IPQ>("Center", () => new PQ()); } }
        public global::HL7SDK.Cda.IIVXB_PQ High { get { return GetOrCreate<global::HL7SDK.Cda.IIVXB_PQ>("High", () => new IVXB_PQ()); } }
        public global::HL7SDK.Cda.IIVXB_PQ Low { get { return GetOrCreate<global::HL7SDK.Cda.IIVXB_PQ>("Low", () => new IVXB_PQ()); } }
        public double Value { get { return GetValue<double>("Value"); } set { SetValue("Value", value); } }
        public global::HL7SDK.Cda.IPQ Width { get { return GetOrCreate<global::HL7SDK.Cda.IPQ>("Width", () => new PQ()); } }
        public global::HL7SDK.Cda.IPQCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IPQCollection>("Items", () => new PQCollection()); } }
        public global::HL7SDK.Cda.SetOperator Operator { get { return GetValue<global::HL7SDK.Cda.SetOperator>("Operator"); } set { SetValue("Operator", value); } }
        public global::HL7SDK.Cda.IPQRCollection Translation { get { return GetOrCreate<global::HL7SDK.Cda.IPQRCollection>("Translation", () => new PQRCollection()); } }
        public string Unit { get { return GetValue<string>("Unit"); } set { SetValue("Unit", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public void Reset() { throw new global::System.NotSupportedException(); }
        public global::HL7SDK.Cda.IIVL_PQ Init(double Value, global::HL7SDK.Cda.IIVXB_PQ low, global::HL7SDK.Cda.IIVXB_PQ high, global::HL7SDK.Cda.IPQ width, global::HL7SDK.Cda.IPQ center) { throw new global::System.NotSupportedException(); }
        public global::HL7SDK.Cda.IPQ Init(double @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Center", "center", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQ)),
            new global::HL7SDK.PropMeta("High", "high", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVXB_PQ)),
            new global::HL7SDK.PropMeta("Low", "low", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVXB_PQ)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(double)),
            new global::HL7SDK.PropMeta("Width", "width", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQ)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IPQCollection)),
            new global::HL7SDK.PropMeta("Operator", "operator", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.SetOperator)),
            new global::HL7SDK.PropMeta("Translation", "translation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQRCollection)),
            new global::HL7SDK.PropMeta("Unit", "unit", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class IVL_TS : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IIVL_TS
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IIVL_TS); } }
        internal override string Tag { get { return "IVL_TS"; } }
        public global::HL7SDK.Cda.ITS Center { get { return GetOrCreate<global::HL7SDK.Cda.ITS>("Center", () => new TS()); } }
        public global::HL7SDK.Cda.IIVXB_TS High { get { return GetOrCreate<global::HL7SDK.Cda.IIVXB_TS>("High", () => new IVXB_TS()); } }
        public global::HL7SDK.Cda.IIVXB_TS Low { get { return GetOrCreate<global::HL7SDK.Cda.IIVXB_TS>("Low", () => new IVXB_TS()); } }
        public global::HL7SDK.Cda.IPQ Width { get { return GetOrCreate<global::HL7SDK.Cda.IPQ>("Width", () => new PQ()); } }
        public global::HL7SDK.Cda.SetOperator Operator { get { return GetValue<global::HL7SDK.Cda.SetOperator>("Operator"); } set { SetValue("Operator", value); } }
        public string Value { get { return GetValue<string>("Value"); } set { SetValue("Value", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::System.DateTime AsDateTime { get { return GetValue<global::System.DateTime>("AsDateTime"); } set { SetValue("AsDateTime", value); } }
        public bool DateTimeSpecified { get { return GetValue<bool>("DateTimeSpecified"); } }
        public void Reset() { throw new global::System.NotSupportedException(); }
        public global::HL7SDK.Cda.ITS Init(global::System.DateTime @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Center", "center", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITS)),
            new global::HL7SDK.PropMeta("High", "high", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVXB_TS)),
            new global::HL7SDK.PropMeta("Low", "low", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVXB_TS)),
            new global::HL7SDK.PropMeta("Width", "width", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQ)),
            new global::HL7SDK.PropMeta("Operator", "operator", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.SetOperator)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("AsDateTime", "dateTime", global::HL7SDK.PropKind.Attr, typeof(global::System.DateTime)),
            new global::HL7SDK.PropMeta("DateTimeSpecified", "dateTimeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class IVXB_INT : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IIVXB_INT
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IIVXB_INT); } }
        internal override string Tag { get { return "IVXB_INT"; } }
        public int Value { get { return GetValue<int>("Value"); } set { SetValue("Value", value); } }
        public bool Inclusive { get { return GetValue<bool>("Inclusive"); } set { SetValue("Inclusive", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.IINT Init(int @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(int)),
            new global::HL7SDK.PropMeta("Inclusive", "inclusive", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class IVXB_PQ : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IIVXB_PQ
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IIVXB_PQ); } }
        internal override string Tag { get { return "IVXB_PQ"; } }
        public double Value { get { return GetValue<double>("Value"); } set { SetValue("Value", value); } }
        public bool Inclusive { get { return GetValue<bool>("Inclusive"); } set { SetValue("Inclusive", value); } }
        public global::HL7SDK.Cda.IPQRCollection Translation { get { return GetOrCreate<global::HL7SDK.Cda.IPQRCollection>("Translation", () => new PQRCollection()); } }
        public string Unit { get { return GetValue<string>("Unit"); } set { SetValue("Unit", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.IPQ Init(double @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(double)),
            new global::HL7SDK.PropMeta("Inclusive", "inclusive", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("Translation", "translation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQRCollection)),
            new global::HL7SDK.PropMeta("Unit", "unit", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class IVXB_TS : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IIVXB_TS
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IIVXB_TS); } }
        internal override string Tag { get { return "IVXB_TS"; } }
        public global::System.DateTime AsDateTime { get { return GetValue<global::System.DateTime>("AsDateTime"); } set { SetValue("AsDateTime", value); } }
        public bool DateTimeSpecified { get { return GetValue<bool>("DateTimeSpecified"); } }
        public bool Inclusive { get { return GetValue<bool>("Inclusive"); } set { SetValue("Inclusive", value); } }
        public string Value { get { return GetValue<string>("Value"); } set { SetValue("Value", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ITS Init(global::System.DateTime @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("AsDateTime", "dateTime", global::HL7SDK.PropKind.Attr, typeof(global::System.DateTime)),
            new global::HL7SDK.PropMeta("DateTimeSpecified", "dateTimeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Inclusive", "inclusive", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Informant12 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IInformant12
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IInformant12); } }
        internal override string Tag { get { return "Informant12"; } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IRelatedEntity AsRelatedEntity { get { return GetOrCreate<global::HL7SDK.Cda.IRelatedEntity>("AsRelatedEntity", () => new RelatedEntity()); } set { SetValue("AsRelatedEntity", value); } }
        public global::HL7SDK.Cda.IAssignedEntity AsAssignedEntity { get { return GetOrCreate<global::HL7SDK.Cda.IAssignedEntity>("AsAssignedEntity", () => new AssignedEntity()); } set { SetValue("AsAssignedEntity", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public string ContextControlCode { get { return GetValue<string>("ContextControlCode"); } set { SetValue("ContextControlCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("AsRelatedEntity", "relatedEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IRelatedEntity)),
            new global::HL7SDK.PropMeta("AsAssignedEntity", "assignedEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAssignedEntity)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ContextControlCode", "contextControlCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Informant12Collection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IInformant12Collection
    {
        public Informant12Collection() : base(typeof(global::HL7SDK.Cda.IInformant12)) { }
        bool global::HL7SDK.Cda.IInformant12Collection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IInformant12Collection.Add(global::HL7SDK.Cda.IInformant12 @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IInformant12Collection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IInformant12Collection.Contains(global::HL7SDK.Cda.IInformant12 @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IInformant12Collection.IndexOf(global::HL7SDK.Cda.IInformant12 item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IInformant12Collection.Exchange(global::HL7SDK.Cda.IInformant12 item1, global::HL7SDK.Cda.IInformant12 item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IInformant12Collection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IInformant12 global::HL7SDK.Cda.IInformant12Collection.Append() { var item = new Informant12(); AddItem(item); return item; }
        global::HL7SDK.Cda.IInformant12 global::HL7SDK.Cda.IInformant12Collection.this[int index] { get { return (global::HL7SDK.Cda.IInformant12)List[index]; } }
        int global::HL7SDK.Cda.IInformant12Collection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IInformant12> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IInformant12>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IInformant12>(List).GetEnumerator(); }
    }
    public partial class InfrastructureRoottypeId : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IInfrastructureRoottypeId
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId); } }
        internal override string Tag { get { return "InfrastructureRoottypeId"; } }
        public string Root { get { return GetValue<string>("Root"); } set { SetValue("Root", value); } }
        public string Extension { get { return GetValue<string>("Extension"); } set { SetValue("Extension", value); } }
        public string AssigningAuthorityName { get { return GetValue<string>("AssigningAuthorityName"); } set { SetValue("AssigningAuthorityName", value); } }
        public bool Displayable { get { return GetValue<bool>("Displayable"); } set { SetValue("Displayable", value); } }
        public bool DisplayableSpecified { get { return GetValue<bool>("DisplayableSpecified"); } set { SetValue("DisplayableSpecified", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.III Init(object root, object extension, object assigningAuthorityName) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Root", "root", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Extension", "extension", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("AssigningAuthorityName", "assigningAuthorityName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Displayable", "displayable", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("DisplayableSpecified", "displayableSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class LabeledDrug : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ILabeledDrug
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ILabeledDrug); } }
        internal override string Tag { get { return "LabeledDrug"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IEN Name { get { return GetOrCreate<global::HL7SDK.Cda.IEN>("Name", () => new EN()); } set { SetValue("Name", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public global::HL7SDK.Cda.EntityDeterminerDetermined DeterminerCode { get { return GetValue<global::HL7SDK.Cda.EntityDeterminerDetermined>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        public bool DeterminerCodeSpecified { get { return GetValue<bool>("DeterminerCodeSpecified"); } set { SetValue("DeterminerCodeSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEN)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.EntityDeterminerDetermined)),
            new global::HL7SDK.PropMeta("DeterminerCodeSpecified", "determinerCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class LanguageCommunication : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ILanguageCommunication
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ILanguageCommunication); } }
        internal override string Tag { get { return "LanguageCommunication"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICS LanguageCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("LanguageCode", () => new CS()); } set { SetValue("LanguageCode", value); } }
        public global::HL7SDK.Cda.ICE ModeCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("ModeCode", () => new CE()); } set { SetValue("ModeCode", value); } }
        public global::HL7SDK.Cda.ICE ProficiencyLevelCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("ProficiencyLevelCode", () => new CE()); } set { SetValue("ProficiencyLevelCode", value); } }
        public global::HL7SDK.Cda.IBL PreferenceInd { get { return GetOrCreate<global::HL7SDK.Cda.IBL>("PreferenceInd", () => new BL()); } set { SetValue("PreferenceInd", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("LanguageCode", "languageCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("ModeCode", "modeCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("ProficiencyLevelCode", "proficiencyLevelCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("PreferenceInd", "preferenceInd", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IBL)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class LanguageCommunicationCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.ILanguageCommunicationCollection
    {
        public LanguageCommunicationCollection() : base(typeof(global::HL7SDK.Cda.ILanguageCommunication)) { }
        bool global::HL7SDK.Cda.ILanguageCommunicationCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.ILanguageCommunicationCollection.Add(global::HL7SDK.Cda.ILanguageCommunication @value) { AddItem(@value); }
        void global::HL7SDK.Cda.ILanguageCommunicationCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.ILanguageCommunicationCollection.Contains(global::HL7SDK.Cda.ILanguageCommunication @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.ILanguageCommunicationCollection.IndexOf(global::HL7SDK.Cda.ILanguageCommunication item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.ILanguageCommunicationCollection.Exchange(global::HL7SDK.Cda.ILanguageCommunication item1, global::HL7SDK.Cda.ILanguageCommunication item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.ILanguageCommunicationCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.ILanguageCommunication global::HL7SDK.Cda.ILanguageCommunicationCollection.Append() { var item = new LanguageCommunication(); AddItem(item); return item; }
        global::HL7SDK.Cda.ILanguageCommunication global::HL7SDK.Cda.ILanguageCommunicationCollection.this[int index] { get { return (global::HL7SDK.Cda.ILanguageCommunication)List[index]; } }
        int global::HL7SDK.Cda.ILanguageCommunicationCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.ILanguageCommunication> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.ILanguageCommunication>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.ILanguageCommunication>(List).GetEnumerator(); }
    }
    public partial class LegalAuthenticator : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ILegalAuthenticator
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ILegalAuthenticator); } }
        internal override string Tag { get { return "LegalAuthenticator"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ITS Time { get { return GetOrCreate<global::HL7SDK.Cda.ITS>("Time", () => new TS()); } set { SetValue("Time", value); } }
        public global::HL7SDK.Cda.ICS SignatureCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("SignatureCode", () => new CS()); } set { SetValue("SignatureCode", value); } }
        public global::HL7SDK.Cda.IAssignedEntity AssignedEntity { get { return GetOrCreate<global::HL7SDK.Cda.IAssignedEntity>("AssignedEntity", () => new AssignedEntity()); } set { SetValue("AssignedEntity", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public string ContextControlCode { get { return GetValue<string>("ContextControlCode"); } set { SetValue("ContextControlCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Time", "time", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITS)),
            new global::HL7SDK.PropMeta("SignatureCode", "signatureCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("AssignedEntity", "assignedEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAssignedEntity)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ContextControlCode", "contextControlCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Location : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ILocation
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ILocation); } }
        internal override string Tag { get { return "Location"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IHealthCareFacility HealthCareFacility { get { return GetOrCreate<global::HL7SDK.Cda.IHealthCareFacility>("HealthCareFacility", () => new HealthCareFacility()); } set { SetValue("HealthCareFacility", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ParticipationTargetLocation TypeCode { get { return GetValue<global::HL7SDK.Cda.ParticipationTargetLocation>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool TypeCodeSpecified { get { return GetValue<bool>("TypeCodeSpecified"); } set { SetValue("TypeCodeSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("HealthCareFacility", "healthCareFacility", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IHealthCareFacility)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ParticipationTargetLocation)),
            new global::HL7SDK.PropMeta("TypeCodeSpecified", "typeCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class MaintainedEntity : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IMaintainedEntity
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IMaintainedEntity); } }
        internal override string Tag { get { return "MaintainedEntity"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.IPerson MaintainingPerson { get { return GetOrCreate<global::HL7SDK.Cda.IPerson>("MaintainingPerson", () => new Person()); } set { SetValue("MaintainingPerson", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("MaintainingPerson", "maintainingPerson", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerson)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class MaintainedEntityCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IMaintainedEntityCollection
    {
        public MaintainedEntityCollection() : base(typeof(global::HL7SDK.Cda.IMaintainedEntity)) { }
        bool global::HL7SDK.Cda.IMaintainedEntityCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IMaintainedEntityCollection.Add(global::HL7SDK.Cda.IMaintainedEntity @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IMaintainedEntityCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IMaintainedEntityCollection.Contains(global::HL7SDK.Cda.IMaintainedEntity @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IMaintainedEntityCollection.IndexOf(global::HL7SDK.Cda.IMaintainedEntity item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IMaintainedEntityCollection.Exchange(global::HL7SDK.Cda.IMaintainedEntity item1, global::HL7SDK.Cda.IMaintainedEntity item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IMaintainedEntityCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IMaintainedEntity global::HL7SDK.Cda.IMaintainedEntityCollection.Append() { var item = new MaintainedEntity(); AddItem(item); return item; }
        global::HL7SDK.Cda.IMaintainedEntity global::HL7SDK.Cda.IMaintainedEntityCollection.this[int index] { get { return (global::HL7SDK.Cda.IMaintainedEntity)List[index]; } }
        int global::HL7SDK.Cda.IMaintainedEntityCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IMaintainedEntity> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IMaintainedEntity>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IMaintainedEntity>(List).GetEnumerator(); }
    }
    public partial class ManufacturedProduct : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IManufacturedProduct
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IManufacturedProduct); } }
        internal override string Tag { get { return "ManufacturedProduct"; } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.IMaterial AsMaterial { get { return GetOrCreate<global::HL7SDK.Cda.IMaterial>("AsMaterial", () => new Material()); } set { SetValue("AsMaterial", value); } }
        public global::HL7SDK.Cda.ILabeledDrug AsLabeledDrug { get { return GetOrCreate<global::HL7SDK.Cda.ILabeledDrug>("AsLabeledDrug", () => new LabeledDrug()); } set { SetValue("AsLabeledDrug", value); } }
        public global::HL7SDK.Cda.IOrganization ManufacturerOrganization { get { return GetOrCreate<global::HL7SDK.Cda.IOrganization>("ManufacturerOrganization", () => new Organization()); } set { SetValue("ManufacturerOrganization", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.RoleClassManufacturedProduct ClassCode { get { return GetValue<global::HL7SDK.Cda.RoleClassManufacturedProduct>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public bool ClassCodeSpecified { get { return GetValue<bool>("ClassCodeSpecified"); } set { SetValue("ClassCodeSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("AsMaterial", "manufacturedMaterial", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IMaterial)),
            new global::HL7SDK.PropMeta("AsLabeledDrug", "manufacturedLabeledDrug", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ILabeledDrug)),
            new global::HL7SDK.PropMeta("ManufacturerOrganization", "manufacturerOrganization", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganization)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.RoleClassManufacturedProduct)),
            new global::HL7SDK.PropMeta("ClassCodeSpecified", "classCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Material : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IMaterial
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IMaterial); } }
        internal override string Tag { get { return "Material"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IEN Name { get { return GetOrCreate<global::HL7SDK.Cda.IEN>("Name", () => new EN()); } set { SetValue("Name", value); } }
        public global::HL7SDK.Cda.IST LotNumberText { get { return GetOrCreate<global::HL7SDK.Cda.IST>("LotNumberText", () => new ST()); } set { SetValue("LotNumberText", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public global::HL7SDK.Cda.EntityDeterminerDetermined DeterminerCode { get { return GetValue<global::HL7SDK.Cda.EntityDeterminerDetermined>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        public bool DeterminerCodeSpecified { get { return GetValue<bool>("DeterminerCodeSpecified"); } set { SetValue("DeterminerCodeSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEN)),
            new global::HL7SDK.PropMeta("LotNumberText", "lotNumberText", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IST)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.EntityDeterminerDetermined)),
            new global::HL7SDK.PropMeta("DeterminerCodeSpecified", "determinerCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class NonXMLBody : global::HL7SDK.HL73Object, global::HL7SDK.Cda.INonXMLBody
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.INonXMLBody); } }
        internal override string Tag { get { return "NonXMLBody"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.ICE ConfidentialityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("ConfidentialityCode", () => new CE()); } set { SetValue("ConfidentialityCode", value); } }
        public global::HL7SDK.Cda.ICS LanguageCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("LanguageCode", () => new CS()); } set { SetValue("LanguageCode", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("ConfidentialityCode", "confidentialityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("LanguageCode", "languageCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ON : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ION
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ION); } }
        internal override string Tag { get { return "ON"; } }
        public global::HL7SDK.Cda.IENXPCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IENXPCollection>("Items", () => new ENXPCollection()); } }
        public global::HL7SDK.Cda.IIVL_TS ValidTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("ValidTime", () => new IVL_TS()); } set { SetValue("ValidTime", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string Use { get { return GetValue<string>("Use"); } set { SetValue("Use", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IENXPCollection)),
            new global::HL7SDK.PropMeta("ValidTime", "validTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Use", "use", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ONCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IONCollection
    {
        public ONCollection() : base(typeof(global::HL7SDK.Cda.ION)) { }
        bool global::HL7SDK.Cda.IONCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IONCollection.Add(global::HL7SDK.Cda.ION @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IONCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IONCollection.Contains(global::HL7SDK.Cda.ION @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IONCollection.IndexOf(global::HL7SDK.Cda.ION item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IONCollection.Exchange(global::HL7SDK.Cda.ION item1, global::HL7SDK.Cda.ION item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IONCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.ION global::HL7SDK.Cda.IONCollection.Append() { var item = new ON(); AddItem(item); return item; }
        global::HL7SDK.Cda.ION global::HL7SDK.Cda.IONCollection.this[int index] { get { return (global::HL7SDK.Cda.ION)List[index]; } }
        int global::HL7SDK.Cda.IONCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.ION> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.ION>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.ION>(List).GetEnumerator(); }
    }
    public partial class Observation : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IObservation
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IObservation); } }
        internal override string Tag { get { return "Observation"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IST DerivationExpr { get { return GetOrCreate<global::HL7SDK.Cda.IST>("DerivationExpr", () => new ST()); } set { SetValue("DerivationExpr", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.ICS StatusCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("StatusCode", () => new CS()); } set { SetValue("StatusCode", value); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.ICE PriorityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("PriorityCode", () => new CE()); } set { SetValue("PriorityCode", value); } }
        public global::HL7SDK.Cda.IIVL_INT RepeatNumber { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_INT>("RepeatNumber", () => new IVL_INT()); } set { SetValue("RepeatNumber", value); } }
        public global::HL7SDK.Cda.ICS LanguageCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("LanguageCode", () => new CS()); } set { SetValue("LanguageCode", value); } }
        public global::HL7SDK.Cda.IANYCollection Value { get { return GetOrCreate<global::HL7SDK.Cda.IANYCollection>("Value", () => new ANYCollection()); } }
        public global::HL7SDK.Cda.ICECollection InterpretationCode { get { return GetOrCreate<global::HL7SDK.Cda.ICECollection>("InterpretationCode", () => new CECollection()); } }
        public global::HL7SDK.Cda.ICECollection MethodCode { get { return GetOrCreate<global::HL7SDK.Cda.ICECollection>("MethodCode", () => new CECollection()); } }
        public global::HL7SDK.Cda.ICDCollection TargetSiteCode { get { return GetOrCreate<global::HL7SDK.Cda.ICDCollection>("TargetSiteCode", () => new CDCollection()); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.ISpecimenCollection Specimen { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenCollection>("Specimen", () => new SpecimenCollection()); } }
        public global::HL7SDK.Cda.IPerformer2Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer2Collection>("Performer", () => new Performer2Collection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IParticipant2Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant2Collection>("Participant", () => new Participant2Collection()); } }
        public global::HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship { get { return GetOrCreate<global::HL7SDK.Cda.IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection()); } }
        public global::HL7SDK.Cda.IReferenceCollection Reference { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceCollection>("Reference", () => new ReferenceCollection()); } }
        public global::HL7SDK.Cda.IPreconditionCollection Precondition { get { return GetOrCreate<global::HL7SDK.Cda.IPreconditionCollection>("Precondition", () => new PreconditionCollection()); } }
        public global::HL7SDK.Cda.IReferenceRangeCollection ReferenceRange { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceRangeCollection>("ReferenceRange", () => new ReferenceRangeCollection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public global::HL7SDK.Cda.x_ActMoodDocumentObservation MoodCode { get { return GetValue<global::HL7SDK.Cda.x_ActMoodDocumentObservation>("MoodCode"); } set { SetValue("MoodCode", value); } }
        public bool NegationInd { get { return GetValue<bool>("NegationInd"); } set { SetValue("NegationInd", value); } }
        public bool NegationIndSpecified { get { return GetValue<bool>("NegationIndSpecified"); } set { SetValue("NegationIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("DerivationExpr", "derivationExpr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IST)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("StatusCode", "statusCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("PriorityCode", "priorityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("RepeatNumber", "repeatNumber", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_INT)),
            new global::HL7SDK.PropMeta("LanguageCode", "languageCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IANYCollection)),
            new global::HL7SDK.PropMeta("InterpretationCode", "interpretationCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICECollection)),
            new global::HL7SDK.PropMeta("MethodCode", "methodCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICECollection)),
            new global::HL7SDK.PropMeta("TargetSiteCode", "targetSiteCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICDCollection)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Specimen", "specimen", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenCollection)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer2Collection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant2Collection)),
            new global::HL7SDK.PropMeta("EntryRelationship", "entryRelationship", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntryRelationshipCollection)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceCollection)),
            new global::HL7SDK.PropMeta("Precondition", "precondition", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPreconditionCollection)),
            new global::HL7SDK.PropMeta("ReferenceRange", "referenceRange", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceRangeCollection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_ActMoodDocumentObservation)),
            new global::HL7SDK.PropMeta("NegationInd", "negationInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("NegationIndSpecified", "negationIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ObservationMedia : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IObservationMedia
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IObservationMedia); } }
        internal override string Tag { get { return "ObservationMedia"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICS LanguageCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("LanguageCode", () => new CS()); } set { SetValue("LanguageCode", value); } }
        public global::HL7SDK.Cda.IED Value { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Value", () => new ED()); } set { SetValue("Value", value); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.ISpecimenCollection Specimen { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenCollection>("Specimen", () => new SpecimenCollection()); } }
        public global::HL7SDK.Cda.IPerformer2Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer2Collection>("Performer", () => new Performer2Collection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IParticipant2Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant2Collection>("Participant", () => new Participant2Collection()); } }
        public global::HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship { get { return GetOrCreate<global::HL7SDK.Cda.IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection()); } }
        public global::HL7SDK.Cda.IReferenceCollection Reference { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceCollection>("Reference", () => new ReferenceCollection()); } }
        public global::HL7SDK.Cda.IPreconditionCollection Precondition { get { return GetOrCreate<global::HL7SDK.Cda.IPreconditionCollection>("Precondition", () => new PreconditionCollection()); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        public void Load(object source) { throw new global::System.NotSupportedException(); }
        public void Save(object destination) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("LanguageCode", "languageCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Specimen", "specimen", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenCollection)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer2Collection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant2Collection)),
            new global::HL7SDK.PropMeta("EntryRelationship", "entryRelationship", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntryRelationshipCollection)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceCollection)),
            new global::HL7SDK.PropMeta("Precondition", "precondition", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPreconditionCollection)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ObservationRange : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IObservationRange
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IObservationRange); } }
        internal override string Tag { get { return "ObservationRange"; } }
        public global::HL7SDK.Cda.IANY Value { get { return GetValue<global::HL7SDK.Cda.IANY>("Value"); } set { SetValue("Value", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.ICE InterpretationCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("InterpretationCode", () => new CE()); } set { SetValue("InterpretationCode", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IANY)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("InterpretationCode", "interpretationCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Organization : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IOrganization
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IOrganization); } }
        internal override string Tag { get { return "Organization"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.IONCollection Name { get { return GetOrCreate<global::HL7SDK.Cda.IONCollection>("Name", () => new ONCollection()); } }
        public global::HL7SDK.Cda.ITELCollection Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITELCollection>("Telecom", () => new TELCollection()); } }
        public global::HL7SDK.Cda.IADCollection Addr { get { return GetOrCreate<global::HL7SDK.Cda.IADCollection>("Addr", () => new ADCollection()); } }
        public global::HL7SDK.Cda.ICE StandardIndustryClassCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("StandardIndustryClassCode", () => new CE()); } set { SetValue("StandardIndustryClassCode", value); } }
        public global::HL7SDK.Cda.IOrganizationPartOf AsOrganizationPartOf { get { return GetOrCreate<global::HL7SDK.Cda.IOrganizationPartOf>("AsOrganizationPartOf", () => new OrganizationPartOf()); } set { SetValue("AsOrganizationPartOf", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IONCollection)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITELCollection)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IADCollection)),
            new global::HL7SDK.PropMeta("StandardIndustryClassCode", "standardIndustryClassCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("AsOrganizationPartOf", "organizationPartOf", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganizationPartOf)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class OrganizationPartOf : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IOrganizationPartOf
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IOrganizationPartOf); } }
        internal override string Tag { get { return "OrganizationPartOf"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.ICS StatusCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("StatusCode", () => new CS()); } set { SetValue("StatusCode", value); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.IOrganization WholeOrganization { get { return GetOrCreate<global::HL7SDK.Cda.IOrganization>("WholeOrganization", () => new Organization()); } set { SetValue("WholeOrganization", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("StatusCode", "statusCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("WholeOrganization", "wholeOrganization", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganization)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Organizer : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IOrganizer
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IOrganizer); } }
        internal override string Tag { get { return "Organizer"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.ICS StatusCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("StatusCode", () => new CS()); } set { SetValue("StatusCode", value); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.ISpecimenCollection Specimen { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenCollection>("Specimen", () => new SpecimenCollection()); } }
        public global::HL7SDK.Cda.IPerformer2Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer2Collection>("Performer", () => new Performer2Collection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IParticipant2Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant2Collection>("Participant", () => new Participant2Collection()); } }
        public global::HL7SDK.Cda.IReferenceCollection Reference { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceCollection>("Reference", () => new ReferenceCollection()); } }
        public global::HL7SDK.Cda.IPreconditionCollection Precondition { get { return GetOrCreate<global::HL7SDK.Cda.IPreconditionCollection>("Precondition", () => new PreconditionCollection()); } }
        public global::HL7SDK.Cda.IComponent4Collection Component { get { return GetOrCreate<global::HL7SDK.Cda.IComponent4Collection>("Component", () => new Component4Collection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.x_ActClassDocumentEntryOrganizer ClassCode { get { return GetValue<global::HL7SDK.Cda.x_ActClassDocumentEntryOrganizer>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("StatusCode", "statusCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Specimen", "specimen", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenCollection)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer2Collection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant2Collection)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceCollection)),
            new global::HL7SDK.PropMeta("Precondition", "precondition", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPreconditionCollection)),
            new global::HL7SDK.PropMeta("Component", "component", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IComponent4Collection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_ActClassDocumentEntryOrganizer)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class PN : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPN
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPN); } }
        internal override string Tag { get { return "PN"; } }
        public global::HL7SDK.Cda.IENXPCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IENXPCollection>("Items", () => new ENXPCollection()); } }
        public global::HL7SDK.Cda.IIVL_TS ValidTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("ValidTime", () => new IVL_TS()); } set { SetValue("ValidTime", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string Use { get { return GetValue<string>("Use"); } set { SetValue("Use", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string FindENFamily() { throw new global::System.NotSupportedException(); }
        public string FindENGiven() { throw new global::System.NotSupportedException(); }
        public string FindENSuffix() { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IENXPCollection)),
            new global::HL7SDK.PropMeta("ValidTime", "validTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Use", "use", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class PNCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IPNCollection
    {
        public PNCollection() : base(typeof(global::HL7SDK.Cda.IPN)) { }
        bool global::HL7SDK.Cda.IPNCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IPNCollection.Add(global::HL7SDK.Cda.IPN @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IPNCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IPNCollection.Contains(global::HL7SDK.Cda.IPN @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IPNCollection.IndexOf(global::HL7SDK.Cda.IPN item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IPNCollection.Exchange(global::HL7SDK.Cda.IPN item1, global::HL7SDK.Cda.IPN item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IPNCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IPN global::HL7SDK.Cda.IPNCollection.Append() { var item = new PN(); AddItem(item); return item; }
        global::HL7SDK.Cda.IPN global::HL7SDK.Cda.IPNCollection.this[int index] { get { return (global::HL7SDK.Cda.IPN)List[index]; } }
        int global::HL7SDK.Cda.IPNCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IPN> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IPN>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IPN>(List).GetEnumerator(); }
    }
    public partial class PQ : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPQ
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPQ); } }
        internal override string Tag { get { return "PQ"; } }
        public double Value { get { return GetValue<double>("Value"); } set { SetValue("Value", value); } }
        public global::HL7SDK.Cda.IPQRCollection Translation { get { return GetOrCreate<global::HL7SDK.Cda.IPQRCollection>("Translation", () => new PQRCollection()); } }
        public string Unit { get { return GetValue<string>("Unit"); } set { SetValue("Unit", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.IPQ Init(double @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(double)),
            new global::HL7SDK.PropMeta("Translation", "translation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQRCollection)),
            new global::HL7SDK.PropMeta("Unit", "unit", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class PQCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IPQCollection
    {
        public PQCollection() : base(typeof(global::HL7SDK.Cda.IPQ)) { }
        bool global::HL7SDK.Cda.IPQCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IPQCollection.Add(global::HL7SDK.Cda.IPQ @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IPQCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IPQCollection.Contains(global::HL7SDK.Cda.IPQ @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IPQCollection.IndexOf(global::HL7SDK.Cda.IPQ item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IPQCollection.Exchange(global::HL7SDK.Cda.IPQ item1, global::HL7SDK.Cda.IPQ item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IPQCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IPQ global::HL7SDK.Cda.IPQCollection.Append() { var item = new PQ(); AddItem(item); return item; }
        global::HL7SDK.Cda.IPQ global::HL7SDK.Cda.IPQCollection.this[int index] { get { return (global::HL7SDK.Cda.IPQ)List[index]; } }
        int global::HL7SDK.Cda.IPQCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IPQ> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IPQ>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IPQ>(List).GetEnumerator(); }
    }
    public partial class PQR : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPQR
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPQR); } }
        internal override string Tag { get { return "PQR"; } }
        public global::HL7SDK.Cda.IED OriginalText { get { return GetOrCreate<global::HL7SDK.Cda.IED>("OriginalText", () => new ED()); } set { SetValue("OriginalText", value); } }
        public global::HL7SDK.Cda.ICRCollection Qualifier { get { return GetOrCreate<global::HL7SDK.Cda.ICRCollection>("Qualifier", () => new CRCollection()); } }
        public global::HL7SDK.Cda.ICDCollection Translation { get { return GetOrCreate<global::HL7SDK.Cda.ICDCollection>("Translation", () => new CDCollection()); } }
        public string Code { get { return GetValue<string>("Code"); } set { SetValue("Code", value); } }
        public string CodeSystem { get { return GetValue<string>("CodeSystem"); } set { SetValue("CodeSystem", value); } }
        public string CodeSystemName { get { return GetValue<string>("CodeSystemName"); } set { SetValue("CodeSystemName", value); } }
        public string CodeSystemVersion { get { return GetValue<string>("CodeSystemVersion"); } set { SetValue("CodeSystemVersion", value); } }
        public string DisplayName { get { return GetValue<string>("DisplayName"); } set { SetValue("DisplayName", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ICD Init(object code, object codeSystem, object codeSystemName, object displayName) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("OriginalText", "originalText", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICRCollection)),
            new global::HL7SDK.PropMeta("Translation", "translation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICDCollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystem", "codeSystem", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemName", "codeSystemName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemVersion", "codeSystemVersion", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DisplayName", "displayName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class PQRCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IPQRCollection
    {
        public PQRCollection() : base(typeof(global::HL7SDK.Cda.IPQR)) { }
        bool global::HL7SDK.Cda.IPQRCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IPQRCollection.Add(global::HL7SDK.Cda.IPQR @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IPQRCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IPQRCollection.Contains(global::HL7SDK.Cda.IPQR @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IPQRCollection.IndexOf(global::HL7SDK.Cda.IPQR item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IPQRCollection.Exchange(global::HL7SDK.Cda.IPQR item1, global::HL7SDK.Cda.IPQR item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IPQRCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IPQR global::HL7SDK.Cda.IPQRCollection.Append() { var item = new PQR(); AddItem(item); return item; }
        global::HL7SDK.Cda.IPQR global::HL7SDK.Cda.IPQRCollection.this[int index] { get { return (global::HL7SDK.Cda.IPQR)List[index]; } }
        int global::HL7SDK.Cda.IPQRCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IPQR> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IPQR>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IPQR>(List).GetEnumerator(); }
    }
    public partial class ParentDocument : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IParentDocument
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IParentDocument); } }
        internal override string Tag { get { return "ParentDocument"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.III SetId { get { return GetOrCreate<global::HL7SDK.Cda.III>("SetId", () => new II()); } set { SetValue("SetId", value); } }
        public global::HL7SDK.Cda.IINT VersionNumber { get { return GetOrCreate<global::HL7SDK.Cda.IINT>("VersionNumber", () => new INT()); } set { SetValue("VersionNumber", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ActClinicalDocument ClassCode { get { return GetValue<global::HL7SDK.Cda.ActClinicalDocument>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public bool ClassCodeSpecified { get { return GetValue<bool>("ClassCodeSpecified"); } set { SetValue("ClassCodeSpecified", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("SetId", "setId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.III)),
            new global::HL7SDK.PropMeta("VersionNumber", "versionNumber", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IINT)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ActClinicalDocument)),
            new global::HL7SDK.PropMeta("ClassCodeSpecified", "classCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Participant1 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IParticipant1
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IParticipant1); } }
        internal override string Tag { get { return "Participant1"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE FunctionCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("FunctionCode", () => new CE()); } set { SetValue("FunctionCode", value); } }
        public global::HL7SDK.Cda.IIVL_TS Time { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("Time", () => new IVL_TS()); } set { SetValue("Time", value); } }
        public global::HL7SDK.Cda.IAssociatedEntity AssociatedEntity { get { return GetOrCreate<global::HL7SDK.Cda.IAssociatedEntity>("AssociatedEntity", () => new AssociatedEntity()); } set { SetValue("AssociatedEntity", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public string ContextControlCode { get { return GetValue<string>("ContextControlCode"); } set { SetValue("ContextControlCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("FunctionCode", "functionCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Time", "time", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("AssociatedEntity", "associatedEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAssociatedEntity)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ContextControlCode", "contextControlCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Participant1Collection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IParticipant1Collection
    {
        public Participant1Collection() : base(typeof(global::HL7SDK.Cda.IParticipant1)) { }
        bool global::HL7SDK.Cda.IParticipant1Collection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IParticipant1Collection.Add(global::HL7SDK.Cda.IParticipant1 @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IParticipant1Collection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IParticipant1Collection.Contains(global::HL7SDK.Cda.IParticipant1 @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IParticipant1Collection.IndexOf(global::HL7SDK.Cda.IParticipant1 item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IParticipant1Collection.Exchange(global::HL7SDK.Cda.IParticipant1 item1, global::HL7SDK.Cda.IParticipant1 item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IParticipant1Collection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IParticipant1 global::HL7SDK.Cda.IParticipant1Collection.Append() { var item = new Participant1(); AddItem(item); return item; }
        global::HL7SDK.Cda.IParticipant1 global::HL7SDK.Cda.IParticipant1Collection.this[int index] { get { return (global::HL7SDK.Cda.IParticipant1)List[index]; } }
        int global::HL7SDK.Cda.IParticipant1Collection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IParticipant1> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IParticipant1>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IParticipant1>(List).GetEnumerator(); }
    }
    public partial class Participant2 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IParticipant2
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IParticipant2); } }
        internal override string Tag { get { return "Participant2"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIVL_TS Time { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("Time", () => new IVL_TS()); } set { SetValue("Time", value); } }
        public global::HL7SDK.Cda.ICE AwarenessCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("AwarenessCode", () => new CE()); } set { SetValue("AwarenessCode", value); } }
        public global::HL7SDK.Cda.IParticipantRole ParticipantRole { get { return GetOrCreate<global::HL7SDK.Cda.IParticipantRole>("ParticipantRole", () => new ParticipantRole()); } set { SetValue("ParticipantRole", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public string ContextControlCode { get { return GetValue<string>("ContextControlCode"); } set { SetValue("ContextControlCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Time", "time", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("AwarenessCode", "awarenessCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("ParticipantRole", "participantRole", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipantRole)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ContextControlCode", "contextControlCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Participant2Collection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IParticipant2Collection
    {
        public Participant2Collection() : base(typeof(global::HL7SDK.Cda.IParticipant2)) { }
        bool global::HL7SDK.Cda.IParticipant2Collection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IParticipant2Collection.Add(global::HL7SDK.Cda.IParticipant2 @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IParticipant2Collection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IParticipant2Collection.Contains(global::HL7SDK.Cda.IParticipant2 @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IParticipant2Collection.IndexOf(global::HL7SDK.Cda.IParticipant2 item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IParticipant2Collection.Exchange(global::HL7SDK.Cda.IParticipant2 item1, global::HL7SDK.Cda.IParticipant2 item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IParticipant2Collection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IParticipant2 global::HL7SDK.Cda.IParticipant2Collection.Append() { var item = new Participant2(); AddItem(item); return item; }
        global::HL7SDK.Cda.IParticipant2 global::HL7SDK.Cda.IParticipant2Collection.this[int index] { get { return (global::HL7SDK.Cda.IParticipant2)List[index]; } }
        int global::HL7SDK.Cda.IParticipant2Collection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IParticipant2> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IParticipant2>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IParticipant2>(List).GetEnumerator(); }
    }
    public partial class ParticipantRole : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IParticipantRole
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IParticipantRole); } }
        internal override string Tag { get { return "ParticipantRole"; } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IADCollection Addr { get { return GetOrCreate<global::HL7SDK.Cda.IADCollection>("Addr", () => new ADCollection()); } }
        public global::HL7SDK.Cda.ITELCollection Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITELCollection>("Telecom", () => new TELCollection()); } }
        public global::HL7SDK.Cda.IDevice AsDevice { get { return GetOrCreate<global::HL7SDK.Cda.IDevice>("AsDevice", () => new Device()); } set { SetValue("AsDevice", value); } }
        public global::HL7SDK.Cda.IPlayingEntity AsPlayingEntity { get { return GetOrCreate<global::HL7SDK.Cda.IPlayingEntity>("AsPlayingEntity", () => new PlayingEntity()); } set { SetValue("AsPlayingEntity", value); } }
        public global::HL7SDK.Cda.IEntity ScopingEntity { get { return GetOrCreate<global::HL7SDK.Cda.IEntity>("ScopingEntity", () => new Entity()); } set { SetValue("ScopingEntity", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IADCollection)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITELCollection)),
            new global::HL7SDK.PropMeta("AsDevice", "device", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IDevice)),
            new global::HL7SDK.PropMeta("AsPlayingEntity", "playingEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPlayingEntity)),
            new global::HL7SDK.PropMeta("ScopingEntity", "scopingEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntity)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Patient : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPatient
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPatient); } }
        internal override string Tag { get { return "Patient"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.III Id { get { return GetOrCreate<global::HL7SDK.Cda.III>("Id", () => new II()); } set { SetValue("Id", value); } }
        public global::HL7SDK.Cda.IPNCollection Name { get { return GetOrCreate<global::HL7SDK.Cda.IPNCollection>("Name", () => new PNCollection()); } }
        public global::HL7SDK.Cda.ICE AdministrativeGenderCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("AdministrativeGenderCode", () => new CE()); } set { SetValue("AdministrativeGenderCode", value); } }
        public global::HL7SDK.Cda.ITS BirthTime { get { return GetOrCreate<global::HL7SDK.Cda.ITS>("BirthTime", () => new TS()); } set { SetValue("BirthTime", value); } }
        public global::HL7SDK.Cda.ICE MaritalStatusCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("MaritalStatusCode", () => new CE()); } set { SetValue("MaritalStatusCode", value); } }
        public global::HL7SDK.Cda.ICE ReligiousAffiliationCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("ReligiousAffiliationCode", () => new CE()); } set { SetValue("ReligiousAffiliationCode", value); } }
        public global::HL7SDK.Cda.ICE RaceCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("RaceCode", () => new CE()); } set { SetValue("RaceCode", value); } }
        public global::HL7SDK.Cda.ICE EthnicGroupCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("EthnicGroupCode", () => new CE()); } set { SetValue("EthnicGroupCode", value); } }
        public global::HL7SDK.Cda.IGuardianCollection Guardian { get { return GetOrCreate<global::HL7SDK.Cda.IGuardianCollection>("Guardian", () => new GuardianCollection()); } }
        public global::HL7SDK.Cda.IBirthplace Birthplace { get { return GetOrCreate<global::HL7SDK.Cda.IBirthplace>("Birthplace", () => new Birthplace()); } set { SetValue("Birthplace", value); } }
        public global::HL7SDK.Cda.ILanguageCommunicationCollection LanguageCommunication { get { return GetOrCreate<global::HL7SDK.Cda.ILanguageCommunicationCollection>("LanguageCommunication", () => new LanguageCommunicationCollection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.III)),
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPNCollection)),
            new global::HL7SDK.PropMeta("AdministrativeGenderCode", "administrativeGenderCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("BirthTime", "birthTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITS)),
            new global::HL7SDK.PropMeta("MaritalStatusCode", "maritalStatusCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("ReligiousAffiliationCode", "religiousAffiliationCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("RaceCode", "raceCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("EthnicGroupCode", "ethnicGroupCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Guardian", "guardian", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IGuardianCollection)),
            new global::HL7SDK.PropMeta("Birthplace", "birthplace", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IBirthplace)),
            new global::HL7SDK.PropMeta("LanguageCommunication", "languageCommunication", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ILanguageCommunicationCollection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class PatientRole : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPatientRole
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPatientRole); } }
        internal override string Tag { get { return "PatientRole"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.IADCollection Addr { get { return GetOrCreate<global::HL7SDK.Cda.IADCollection>("Addr", () => new ADCollection()); } }
        public global::HL7SDK.Cda.ITELCollection Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITELCollection>("Telecom", () => new TELCollection()); } }
        public global::HL7SDK.Cda.IPatient Patient { get { return GetOrCreate<global::HL7SDK.Cda.IPatient>("Patient", () => new Patient()); } set { SetValue("Patient", value); } }
        public global::HL7SDK.Cda.IOrganization ProviderOrganization { get { return GetOrCreate<global::HL7SDK.Cda.IOrganization>("ProviderOrganization", () => new Organization()); } set { SetValue("ProviderOrganization", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IADCollection)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITELCollection)),
            new global::HL7SDK.PropMeta("Patient", "patient", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPatient)),
            new global::HL7SDK.PropMeta("ProviderOrganization", "providerOrganization", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IOrganization)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Performer1 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPerformer1
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPerformer1); } }
        internal override string Tag { get { return "Performer1"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE FunctionCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("FunctionCode", () => new CE()); } set { SetValue("FunctionCode", value); } }
        public global::HL7SDK.Cda.IIVL_TS Time { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("Time", () => new IVL_TS()); } set { SetValue("Time", value); } }
        public global::HL7SDK.Cda.IAssignedEntity AssignedEntity { get { return GetOrCreate<global::HL7SDK.Cda.IAssignedEntity>("AssignedEntity", () => new AssignedEntity()); } set { SetValue("AssignedEntity", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.x_ServiceEventPerformer TypeCode { get { return GetValue<global::HL7SDK.Cda.x_ServiceEventPerformer>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("FunctionCode", "functionCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Time", "time", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("AssignedEntity", "assignedEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAssignedEntity)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_ServiceEventPerformer)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Performer1Collection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IPerformer1Collection
    {
        public Performer1Collection() : base(typeof(global::HL7SDK.Cda.IPerformer1)) { }
        bool global::HL7SDK.Cda.IPerformer1Collection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IPerformer1Collection.Add(global::HL7SDK.Cda.IPerformer1 @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IPerformer1Collection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IPerformer1Collection.Contains(global::HL7SDK.Cda.IPerformer1 @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IPerformer1Collection.IndexOf(global::HL7SDK.Cda.IPerformer1 item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IPerformer1Collection.Exchange(global::HL7SDK.Cda.IPerformer1 item1, global::HL7SDK.Cda.IPerformer1 item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IPerformer1Collection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IPerformer1 global::HL7SDK.Cda.IPerformer1Collection.Append() { var item = new Performer1(); AddItem(item); return item; }
        global::HL7SDK.Cda.IPerformer1 global::HL7SDK.Cda.IPerformer1Collection.this[int index] { get { return (global::HL7SDK.Cda.IPerformer1)List[index]; } }
        int global::HL7SDK.Cda.IPerformer1Collection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IPerformer1> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IPerformer1>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IPerformer1>(List).GetEnumerator(); }
    }
    public partial class Performer2 : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPerformer2
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPerformer2); } }
        internal override string Tag { get { return "Performer2"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIVL_TS Time { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("Time", () => new IVL_TS()); } set { SetValue("Time", value); } }
        public global::HL7SDK.Cda.ICE ModeCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("ModeCode", () => new CE()); } set { SetValue("ModeCode", value); } }
        public global::HL7SDK.Cda.IAssignedEntity AssignedEntity { get { return GetOrCreate<global::HL7SDK.Cda.IAssignedEntity>("AssignedEntity", () => new AssignedEntity()); } set { SetValue("AssignedEntity", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ParticipationPhysicalPerformer TypeCode { get { return GetValue<global::HL7SDK.Cda.ParticipationPhysicalPerformer>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool TypeCodeSpecified { get { return GetValue<bool>("TypeCodeSpecified"); } set { SetValue("TypeCodeSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Time", "time", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("ModeCode", "modeCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("AssignedEntity", "assignedEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAssignedEntity)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ParticipationPhysicalPerformer)),
            new global::HL7SDK.PropMeta("TypeCodeSpecified", "typeCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Performer2Collection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IPerformer2Collection
    {
        public Performer2Collection() : base(typeof(global::HL7SDK.Cda.IPerformer2)) { }
        bool global::HL7SDK.Cda.IPerformer2Collection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IPerformer2Collection.Add(global::HL7SDK.Cda.IPerformer2 @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IPerformer2Collection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IPerformer2Collection.Contains(global::HL7SDK.Cda.IPerformer2 @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IPerformer2Collection.IndexOf(global::HL7SDK.Cda.IPerformer2 item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IPerformer2Collection.Exchange(global::HL7SDK.Cda.IPerformer2 item1, global::HL7SDK.Cda.IPerformer2 item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IPerformer2Collection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IPerformer2 global::HL7SDK.Cda.IPerformer2Collection.Append() { var item = new Performer2(); AddItem(item); return item; }
        global::HL7SDK.Cda.IPerformer2 global::HL7SDK.Cda.IPerformer2Collection.this[int index] { get { return (global::HL7SDK.Cda.IPerformer2)List[index]; } }
        int global::HL7SDK.Cda.IPerformer2Collection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IPerformer2> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IPerformer2>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IPerformer2>(List).GetEnumerator(); }
    }
    public partial class Person : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPerson
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPerson); } }
        internal override string Tag { get { return "Person"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IPNCollection Name { get { return GetOrCreate<global::HL7SDK.Cda.IPNCollection>("Name", () => new PNCollection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPNCollection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Place : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPlace
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPlace); } }
        internal override string Tag { get { return "Place"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IEN Name { get { return GetOrCreate<global::HL7SDK.Cda.IEN>("Name", () => new EN()); } set { SetValue("Name", value); } }
        public global::HL7SDK.Cda.IAD Addr { get { return GetOrCreate<global::HL7SDK.Cda.IAD>("Addr", () => new AD()); } set { SetValue("Addr", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.EntityClassPlace ClassCode { get { return GetValue<global::HL7SDK.Cda.EntityClassPlace>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public bool ClassCodeSpecified { get { return GetValue<bool>("ClassCodeSpecified"); } set { SetValue("ClassCodeSpecified", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEN)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAD)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.EntityClassPlace)),
            new global::HL7SDK.PropMeta("ClassCodeSpecified", "classCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class PlayingEntity : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPlayingEntity
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPlayingEntity); } }
        internal override string Tag { get { return "PlayingEntity"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IPQCollection Quantity { get { return GetOrCreate<global::HL7SDK.Cda.IPQCollection>("Quantity", () => new PQCollection()); } }
        public global::HL7SDK.Cda.IPNCollection Name { get { return GetOrCreate<global::HL7SDK.Cda.IPNCollection>("Name", () => new PNCollection()); } }
        public global::HL7SDK.Cda.IED Desc { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Desc", () => new ED()); } set { SetValue("Desc", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Quantity", "quantity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQCollection)),
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPNCollection)),
            new global::HL7SDK.PropMeta("Desc", "desc", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Precondition : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IPrecondition
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IPrecondition); } }
        internal override string Tag { get { return "Precondition"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICriterion Criterion { get { return GetOrCreate<global::HL7SDK.Cda.ICriterion>("Criterion", () => new Criterion()); } set { SetValue("Criterion", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Criterion", "criterion", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICriterion)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class PreconditionCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IPreconditionCollection
    {
        public PreconditionCollection() : base(typeof(global::HL7SDK.Cda.IPrecondition)) { }
        bool global::HL7SDK.Cda.IPreconditionCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IPreconditionCollection.Add(global::HL7SDK.Cda.IPrecondition @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IPreconditionCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IPreconditionCollection.Contains(global::HL7SDK.Cda.IPrecondition @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IPreconditionCollection.IndexOf(global::HL7SDK.Cda.IPrecondition item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IPreconditionCollection.Exchange(global::HL7SDK.Cda.IPrecondition item1, global::HL7SDK.Cda.IPrecondition item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IPreconditionCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IPrecondition global::HL7SDK.Cda.IPreconditionCollection.Append() { var item = new Precondition(); AddItem(item); return item; }
        global::HL7SDK.Cda.IPrecondition global::HL7SDK.Cda.IPreconditionCollection.this[int index] { get { return (global::HL7SDK.Cda.IPrecondition)List[index]; } }
        int global::HL7SDK.Cda.IPreconditionCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IPrecondition> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IPrecondition>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IPrecondition>(List).GetEnumerator(); }
    }
    public partial class Procedure : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IProcedure
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IProcedure); } }
        internal override string Tag { get { return "Procedure"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.ICS StatusCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("StatusCode", () => new CS()); } set { SetValue("StatusCode", value); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.ICE PriorityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("PriorityCode", () => new CE()); } set { SetValue("PriorityCode", value); } }
        public global::HL7SDK.Cda.ICS LanguageCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("LanguageCode", () => new CS()); } set { SetValue("LanguageCode", value); } }
        public global::HL7SDK.Cda.ICECollection MethodCode { get { return GetOrCreate<global::HL7SDK.Cda.ICECollection>("MethodCode", () => new CECollection()); } }
        public global::HL7SDK.Cda.ICDCollection ApproachSiteCode { get { return GetOrCreate<global::HL7SDK.Cda.ICDCollection>("ApproachSiteCode", () => new CDCollection()); } }
        public global::HL7SDK.Cda.ICDCollection TargetSiteCode { get { return GetOrCreate<global::HL7SDK.Cda.ICDCollection>("TargetSiteCode", () => new CDCollection()); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.ISpecimenCollection Specimen { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenCollection>("Specimen", () => new SpecimenCollection()); } }
        public global::HL7SDK.Cda.IPerformer2Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer2Collection>("Performer", () => new Performer2Collection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IParticipant2Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant2Collection>("Participant", () => new Participant2Collection()); } }
        public global::HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship { get { return GetOrCreate<global::HL7SDK.Cda.IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection()); } }
        public global::HL7SDK.Cda.IReferenceCollection Reference { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceCollection>("Reference", () => new ReferenceCollection()); } }
        public global::HL7SDK.Cda.IPreconditionCollection Precondition { get { return GetOrCreate<global::HL7SDK.Cda.IPreconditionCollection>("Precondition", () => new PreconditionCollection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public global::HL7SDK.Cda.x_DocumentProcedureMood MoodCode { get { return GetValue<global::HL7SDK.Cda.x_DocumentProcedureMood>("MoodCode"); } set { SetValue("MoodCode", value); } }
        public bool NegationInd { get { return GetValue<bool>("NegationInd"); } set { SetValue("NegationInd", value); } }
        public bool NegationIndSpecified { get { return GetValue<bool>("NegationIndSpecified"); } set { SetValue("NegationIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("StatusCode", "statusCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("PriorityCode", "priorityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("LanguageCode", "languageCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("MethodCode", "methodCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICECollection)),
            new global::HL7SDK.PropMeta("ApproachSiteCode", "approachSiteCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICDCollection)),
            new global::HL7SDK.PropMeta("TargetSiteCode", "targetSiteCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICDCollection)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Specimen", "specimen", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenCollection)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer2Collection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant2Collection)),
            new global::HL7SDK.PropMeta("EntryRelationship", "entryRelationship", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntryRelationshipCollection)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceCollection)),
            new global::HL7SDK.PropMeta("Precondition", "precondition", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPreconditionCollection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_DocumentProcedureMood)),
            new global::HL7SDK.PropMeta("NegationInd", "negationInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("NegationIndSpecified", "negationIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Product : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IProduct
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IProduct); } }
        internal override string Tag { get { return "Product"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IManufacturedProduct ManufacturedProduct { get { return GetOrCreate<global::HL7SDK.Cda.IManufacturedProduct>("ManufacturedProduct", () => new ManufacturedProduct()); } set { SetValue("ManufacturedProduct", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("ManufacturedProduct", "manufacturedProduct", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IManufacturedProduct)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class RTO_PQ_PQ : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IRTO_PQ_PQ
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IRTO_PQ_PQ); } }
        internal override string Tag { get { return "RTO_PQ_PQ"; } }
        public global::HL7SDK.Cda.IPQ Numerator { get { return GetOrCreate<global::HL7SDK.Cda.IPQ>("Numerator", () => new PQ()); } set { SetValue("Numerator", value); } }
        public global::HL7SDK.Cda.IPQ Denominator { get { return GetOrCreate<global::HL7SDK.Cda.IPQ>("Denominator", () => new PQ()); } set { SetValue("Denominator", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Numerator", "numerator", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQ)),
            new global::HL7SDK.PropMeta("Denominator", "denominator", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQ)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class RecordTarget : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IRecordTarget
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IRecordTarget); } }
        internal override string Tag { get { return "RecordTarget"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IPatientRole PatientRole { get { return GetOrCreate<global::HL7SDK.Cda.IPatientRole>("PatientRole", () => new PatientRole()); } set { SetValue("PatientRole", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public string ContextControlCode { get { return GetValue<string>("ContextControlCode"); } set { SetValue("ContextControlCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("PatientRole", "patientRole", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPatientRole)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ContextControlCode", "contextControlCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class RecordTargetCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IRecordTargetCollection
    {
        public RecordTargetCollection() : base(typeof(global::HL7SDK.Cda.IRecordTarget)) { }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IRecordTargetCollection.GetEnumerator() { return List.GetEnumerator(); }
        bool global::HL7SDK.Cda.IRecordTargetCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IRecordTargetCollection.Add(global::HL7SDK.Cda.IRecordTarget @value) { AddItem(@value); }
        global::HL7SDK.Cda.IRecordTarget global::HL7SDK.Cda.IRecordTargetCollection.Append() { var item = new RecordTarget(); AddItem(item); return item; }
        void global::HL7SDK.Cda.IRecordTargetCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IRecordTargetCollection.Contains(global::HL7SDK.Cda.IRecordTarget @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IRecordTargetCollection.IndexOf(global::HL7SDK.Cda.IRecordTarget item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IRecordTargetCollection.Exchange(global::HL7SDK.Cda.IRecordTarget item1, global::HL7SDK.Cda.IRecordTarget item2) { ExchangeItems(item1, item2); }
        global::HL7SDK.Cda.IRecordTarget global::HL7SDK.Cda.IRecordTargetCollection.this[int index] { get { return (global::HL7SDK.Cda.IRecordTarget)List[index]; } }
        int global::HL7SDK.Cda.IRecordTargetCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IRecordTarget> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IRecordTarget>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IRecordTarget>(List).GetEnumerator(); }
    }
    public partial class Reference : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IReference
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IReference); } }
        internal override string Tag { get { return "Reference"; } }
        public object Item { get { return GetValue<object>("Item"); } set { SetValue("Item", value); } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IBL SeperatableInd { get { return GetOrCreate<global::HL7SDK.Cda.IBL>("SeperatableInd", () => new BL()); } set { SetValue("SeperatableInd", value); } }
        public global::HL7SDK.Cda.IExternalObservation AsExternalObservation { get { return GetOrCreate<global::HL7SDK.Cda.IExternalObservation>("AsExternalObservation", () => new ExternalObservation()); } set { SetValue("AsExternalObservation", value); } }
        public global::HL7SDK.Cda.IExternalDocument AsExternalDocument { get { return GetOrCreate<global::HL7SDK.Cda.IExternalDocument>("AsExternalDocument", () => new ExternalDocument()); } set { SetValue("AsExternalDocument", value); } }
        public global::HL7SDK.Cda.IExternalAct AsExternalAct { get { return GetOrCreate<global::HL7SDK.Cda.IExternalAct>("AsExternalAct", () => new ExternalAct()); } set { SetValue("AsExternalAct", value); } }
        public global::HL7SDK.Cda.IExternalProcedure AsExternalProcedure { get { return GetOrCreate<global::HL7SDK.Cda.IExternalProcedure>("AsExternalProcedure", () => new ExternalProcedure()); } set { SetValue("AsExternalProcedure", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.x_ActRelationshipExternalReference TypeCode { get { return GetValue<global::HL7SDK.Cda.x_ActRelationshipExternalReference>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Attr, typeof(object)),
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("SeperatableInd", "seperatableInd", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IBL)),
            new global::HL7SDK.PropMeta("AsExternalObservation", "externalObservation", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IExternalObservation)),
            new global::HL7SDK.PropMeta("AsExternalDocument", "externalDocument", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IExternalDocument)),
            new global::HL7SDK.PropMeta("AsExternalAct", "externalAct", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IExternalAct)),
            new global::HL7SDK.PropMeta("AsExternalProcedure", "externalProcedure", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IExternalProcedure)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_ActRelationshipExternalReference)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ReferenceCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IReferenceCollection
    {
        public ReferenceCollection() : base(typeof(global::HL7SDK.Cda.IReference)) { }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IReferenceCollection.GetEnumerator() { return List.GetEnumerator(); }
        bool global::HL7SDK.Cda.IReferenceCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IReferenceCollection.Add(global::HL7SDK.Cda.IReference @value) { AddItem(@value); }
        global::HL7SDK.Cda.IReference global::HL7SDK.Cda.IReferenceCollection.Append() { var item = new Reference(); AddItem(item); return item; }
        void global::HL7SDK.Cda.IReferenceCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IReferenceCollection.Contains(global::HL7SDK.Cda.IReference @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IReferenceCollection.IndexOf(global::HL7SDK.Cda.IReference item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IReferenceCollection.Exchange(global::HL7SDK.Cda.IReference item1, global::HL7SDK.Cda.IReference item2) { ExchangeItems(item1, item2); }
        global::HL7SDK.Cda.IReference global::HL7SDK.Cda.IReferenceCollection.this[int index] { get { return (global::HL7SDK.Cda.IReference)List[index]; } }
        int global::HL7SDK.Cda.IReferenceCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IReference> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IReference>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IReference>(List).GetEnumerator(); }
    }
    public partial class ReferenceRange : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IReferenceRange
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IReferenceRange); } }
        internal override string Tag { get { return "ReferenceRange"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IObservationRange ObservationRange { get { return GetOrCreate<global::HL7SDK.Cda.IObservationRange>("ObservationRange", () => new ObservationRange()); } set { SetValue("ObservationRange", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("ObservationRange", "observationRange", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IObservationRange)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ReferenceRangeCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IReferenceRangeCollection
    {
        public ReferenceRangeCollection() : base(typeof(global::HL7SDK.Cda.IReferenceRange)) { }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IReferenceRangeCollection.GetEnumerator() { return List.GetEnumerator(); }
        bool global::HL7SDK.Cda.IReferenceRangeCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IReferenceRangeCollection.Add(global::HL7SDK.Cda.IReferenceRange @value) { AddItem(@value); }
        global::HL7SDK.Cda.IReferenceRange global::HL7SDK.Cda.IReferenceRangeCollection.Append() { var item = new ReferenceRange(); AddItem(item); return item; }
        void global::HL7SDK.Cda.IReferenceRangeCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IReferenceRangeCollection.Contains(global::HL7SDK.Cda.IReferenceRange @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IReferenceRangeCollection.IndexOf(global::HL7SDK.Cda.IReferenceRange item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IReferenceRangeCollection.Exchange(global::HL7SDK.Cda.IReferenceRange item1, global::HL7SDK.Cda.IReferenceRange item2) { ExchangeItems(item1, item2); }
        global::HL7SDK.Cda.IReferenceRange global::HL7SDK.Cda.IReferenceRangeCollection.this[int index] { get { return (global::HL7SDK.Cda.IReferenceRange)List[index]; } }
        int global::HL7SDK.Cda.IReferenceRangeCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IReferenceRange> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IReferenceRange>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IReferenceRange>(List).GetEnumerator(); }
    }
    public partial class RegionOfInterest : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IRegionOfInterest
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IRegionOfInterest); } }
        internal override string Tag { get { return "RegionOfInterest"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICS Code { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("Code", () => new CS()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IRegionOfInterestvalueCollection Value { get { return GetOrCreate<global::HL7SDK.Cda.IRegionOfInterestvalueCollection>("Value", () => new RegionOfInterestvalueCollection()); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.ISpecimenCollection Specimen { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenCollection>("Specimen", () => new SpecimenCollection()); } }
        public global::HL7SDK.Cda.IPerformer2Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer2Collection>("Performer", () => new Performer2Collection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IParticipant2Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant2Collection>("Participant", () => new Participant2Collection()); } }
        public global::HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship { get { return GetOrCreate<global::HL7SDK.Cda.IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection()); } }
        public global::HL7SDK.Cda.IReferenceCollection Reference { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceCollection>("Reference", () => new ReferenceCollection()); } }
        public global::HL7SDK.Cda.IPreconditionCollection Precondition { get { return GetOrCreate<global::HL7SDK.Cda.IPreconditionCollection>("Precondition", () => new PreconditionCollection()); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IRegionOfInterestvalueCollection)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Specimen", "specimen", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenCollection)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer2Collection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant2Collection)),
            new global::HL7SDK.PropMeta("EntryRelationship", "entryRelationship", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntryRelationshipCollection)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceCollection)),
            new global::HL7SDK.PropMeta("Precondition", "precondition", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPreconditionCollection)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class RegionOfInterestvalue : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IRegionOfInterestvalue
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IRegionOfInterestvalue); } }
        internal override string Tag { get { return "RegionOfInterestvalue"; } }
        public bool Unsorted { get { return GetValue<bool>("Unsorted"); } set { SetValue("Unsorted", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public int Value { get { return GetValue<int>("Value"); } set { SetValue("Value", value); } }
        public global::HL7SDK.Cda.IINT Init(int @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Unsorted", "unsorted", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(int)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class RegionOfInterestvalueCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IRegionOfInterestvalueCollection
    {
        public RegionOfInterestvalueCollection() : base(typeof(global::HL7SDK.Cda.IRegionOfInterestvalue)) { }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IRegionOfInterestvalueCollection.GetEnumerator() { return List.GetEnumerator(); }
        bool global::HL7SDK.Cda.IRegionOfInterestvalueCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IRegionOfInterestvalueCollection.Add(global::HL7SDK.Cda.IRegionOfInterestvalue @value) { AddItem(@value); }
        global::HL7SDK.Cda.IRegionOfInterestvalue global::HL7SDK.Cda.IRegionOfInterestvalueCollection.Append() { var item = new RegionOfInterestvalue(); AddItem(item); return item; }
        void global::HL7SDK.Cda.IRegionOfInterestvalueCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IRegionOfInterestvalueCollection.Contains(global::HL7SDK.Cda.IRegionOfInterestvalue @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IRegionOfInterestvalueCollection.IndexOf(global::HL7SDK.Cda.IRegionOfInterestvalue item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IRegionOfInterestvalueCollection.Exchange(global::HL7SDK.Cda.IRegionOfInterestvalue item1, global::HL7SDK.Cda.IRegionOfInterestvalue item2) { ExchangeItems(item1, item2); }
        global::HL7SDK.Cda.IRegionOfInterestvalue global::HL7SDK.Cda.IRegionOfInterestvalueCollection.this[int index] { get { return (global::HL7SDK.Cda.IRegionOfInterestvalue)List[index]; } }
        int global::HL7SDK.Cda.IRegionOfInterestvalueCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IRegionOfInterestvalue> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IRegionOfInterestvalue>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IRegionOfInterestvalue>(List).GetEnumerator(); }
    }
    public partial class RelatedDocument : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IRelatedDocument
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IRelatedDocument); } }
        internal override string Tag { get { return "RelatedDocument"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IParentDocument ParentDocument { get { return GetOrCreate<global::HL7SDK.Cda.IParentDocument>("ParentDocument", () => new ParentDocument()); } set { SetValue("ParentDocument", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.x_ActRelationshipDocument TypeCode { get { return GetValue<global::HL7SDK.Cda.x_ActRelationshipDocument>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("ParentDocument", "parentDocument", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParentDocument)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_ActRelationshipDocument)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class RelatedDocumentCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IRelatedDocumentCollection
    {
        public RelatedDocumentCollection() : base(typeof(global::HL7SDK.Cda.IRelatedDocument)) { }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IRelatedDocumentCollection.GetEnumerator() { return List.GetEnumerator(); }
        bool global::HL7SDK.Cda.IRelatedDocumentCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IRelatedDocumentCollection.Add(global::HL7SDK.Cda.IRelatedDocument @value) { AddItem(@value); }
        global::HL7SDK.Cda.IRelatedDocument global::HL7SDK.Cda.IRelatedDocumentCollection.Append() { var item = new RelatedDocument(); AddItem(item); return item; }
        void global::HL7SDK.Cda.IRelatedDocumentCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IRelatedDocumentCollection.Contains(global::HL7SDK.Cda.IRelatedDocument @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IRelatedDocumentCollection.IndexOf(global::HL7SDK.Cda.IRelatedDocument item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IRelatedDocumentCollection.Exchange(global::HL7SDK.Cda.IRelatedDocument item1, global::HL7SDK.Cda.IRelatedDocument item2) { ExchangeItems(item1, item2); }
        global::HL7SDK.Cda.IRelatedDocument global::HL7SDK.Cda.IRelatedDocumentCollection.this[int index] { get { return (global::HL7SDK.Cda.IRelatedDocument)List[index]; } }
        int global::HL7SDK.Cda.IRelatedDocumentCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IRelatedDocument> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IRelatedDocument>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IRelatedDocument>(List).GetEnumerator(); }
    }
    public partial class RelatedEntity : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IRelatedEntity
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IRelatedEntity); } }
        internal override string Tag { get { return "RelatedEntity"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IADCollection Addr { get { return GetOrCreate<global::HL7SDK.Cda.IADCollection>("Addr", () => new ADCollection()); } }
        public global::HL7SDK.Cda.ITELCollection Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITELCollection>("Telecom", () => new TELCollection()); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.IPerson RelatedPerson { get { return GetOrCreate<global::HL7SDK.Cda.IPerson>("RelatedPerson", () => new Person()); } set { SetValue("RelatedPerson", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IADCollection)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITELCollection)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("RelatedPerson", "relatedPerson", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerson)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class RelatedSubject : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IRelatedSubject
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IRelatedSubject); } }
        internal override string Tag { get { return "RelatedSubject"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IADCollection Addr { get { return GetOrCreate<global::HL7SDK.Cda.IADCollection>("Addr", () => new ADCollection()); } }
        public global::HL7SDK.Cda.ITELCollection Telecom { get { return GetOrCreate<global::HL7SDK.Cda.ITELCollection>("Telecom", () => new TELCollection()); } }
        public global::HL7SDK.Cda.ISubjectPerson Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubjectPerson>("Subject", () => new SubjectPerson()); } set { SetValue("Subject", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.x_DocumentSubject ClassCode { get { return GetValue<global::HL7SDK.Cda.x_DocumentSubject>("ClassCode"); } set { SetValue("ClassCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Addr", "addr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IADCollection)),
            new global::HL7SDK.PropMeta("Telecom", "telecom", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITELCollection)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubjectPerson)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_DocumentSubject)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ResponsibleParty : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IResponsibleParty
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IResponsibleParty); } }
        internal override string Tag { get { return "ResponsibleParty"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IAssignedEntity AssignedEntity { get { return GetOrCreate<global::HL7SDK.Cda.IAssignedEntity>("AssignedEntity", () => new AssignedEntity()); } set { SetValue("AssignedEntity", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("AssignedEntity", "assignedEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAssignedEntity)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class SC : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ISC
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ISC); } }
        internal override string Tag { get { return "SC"; } }
        public string Code { get { return GetValue<string>("Code"); } set { SetValue("Code", value); } }
        public string CodeSystem { get { return GetValue<string>("CodeSystem"); } set { SetValue("CodeSystem", value); } }
        public string CodeSystemName { get { return GetValue<string>("CodeSystemName"); } set { SetValue("CodeSystemName", value); } }
        public string CodeSystemVersion { get { return GetValue<string>("CodeSystemVersion"); } set { SetValue("CodeSystemVersion", value); } }
        public string DisplayName { get { return GetValue<string>("DisplayName"); } set { SetValue("DisplayName", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystem", "codeSystem", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemName", "codeSystemName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("CodeSystemVersion", "codeSystemVersion", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DisplayName", "displayName", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ST : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IST
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IST); } }
        internal override string Tag { get { return "ST"; } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class SXCM_TS : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ISXCM_TS
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ISXCM_TS); } }
        internal override string Tag { get { return "SXCM_TS"; } }
        public global::HL7SDK.Cda.SetOperator Operator { get { return GetValue<global::HL7SDK.Cda.SetOperator>("Operator"); } set { SetValue("Operator", value); } }
        public global::System.DateTime AsDateTime { get { return GetValue<global::System.DateTime>("AsDateTime"); } set { SetValue("AsDateTime", value); } }
        public bool DateTimeSpecified { get { return GetValue<bool>("DateTimeSpecified"); } }
        public string Value { get { return GetValue<string>("Value"); } set { SetValue("Value", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ITS Init(global::System.DateTime @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Operator", "operator", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.SetOperator)),
            new global::HL7SDK.PropMeta("AsDateTime", "dateTime", global::HL7SDK.PropKind.Attr, typeof(global::System.DateTime)),
            new global::HL7SDK.PropMeta("DateTimeSpecified", "dateTimeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class SXCM_TSCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.ISXCM_TSCollection
    {
        public SXCM_TSCollection() : base(typeof(global::HL7SDK.Cda.ISXCM_TS)) { }
        bool global::HL7SDK.Cda.ISXCM_TSCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.ISXCM_TSCollection.Add(global::HL7SDK.Cda.ISXCM_TS @value) { AddItem(@value); }
        void global::HL7SDK.Cda.ISXCM_TSCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.ISXCM_TSCollection.Contains(global::HL7SDK.Cda.ISXCM_TS @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.ISXCM_TSCollection.IndexOf(global::HL7SDK.Cda.ISXCM_TS item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.ISXCM_TSCollection.Exchange(global::HL7SDK.Cda.ISXCM_TS item1, global::HL7SDK.Cda.ISXCM_TS item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.ISXCM_TSCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.ISXCM_TS global::HL7SDK.Cda.ISXCM_TSCollection.Append() { var item = new SXCM_TS(); AddItem(item); return item; }
        global::HL7SDK.Cda.ISXCM_TS global::HL7SDK.Cda.ISXCM_TSCollection.this[int index] { get { return (global::HL7SDK.Cda.ISXCM_TS)List[index]; } }
        int global::HL7SDK.Cda.ISXCM_TSCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.ISXCM_TS> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.ISXCM_TS>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.ISXCM_TS>(List).GetEnumerator(); }
    }
    public partial class Section : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ISection
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ISection); } }
        internal override string Tag { get { return "Section"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.III Id { get { return GetOrCreate<global::HL7SDK.Cda.III>("Id", () => new II()); } set { SetValue("Id", value); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IST Title { get { return GetOrCreate<global::HL7SDK.Cda.IST>("Title", () => new ST()); } set { SetValue("Title", value); } }
        public global::HL7SDK.Cda.IStrucDocText Text { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocText>("Text", () => new StrucDocText()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.ICE ConfidentialityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("ConfidentialityCode", () => new CE()); } set { SetValue("ConfidentialityCode", value); } }
        public global::HL7SDK.Cda.ICS LanguageCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("LanguageCode", () => new CS()); } set { SetValue("LanguageCode", value); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IEntryCollection Entry { get { return GetOrCreate<global::HL7SDK.Cda.IEntryCollection>("Entry", () => new EntryCollection()); } }
        public global::HL7SDK.Cda.IComponent5Collection Component { get { return GetOrCreate<global::HL7SDK.Cda.IComponent5Collection>("Component", () => new Component5Collection()); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.III)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Title", "title", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IST)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocText)),
            new global::HL7SDK.PropMeta("ConfidentialityCode", "confidentialityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("LanguageCode", "languageCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Entry", "entry", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntryCollection)),
            new global::HL7SDK.PropMeta("Component", "component", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IComponent5Collection)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ServiceEvent : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IServiceEvent
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IServiceEvent); } }
        internal override string Tag { get { return "ServiceEvent"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE Code { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("Code", () => new CE()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IIVL_TS EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("EffectiveTime", () => new IVL_TS()); } set { SetValue("EffectiveTime", value); } }
        public global::HL7SDK.Cda.IPerformer1Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer1Collection>("Performer", () => new Performer1Collection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer1Collection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Specimen : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ISpecimen
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ISpecimen); } }
        internal override string Tag { get { return "Specimen"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ISpecimenRole SpecimenRole { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenRole>("SpecimenRole", () => new SpecimenRole()); } set { SetValue("SpecimenRole", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string TypeCode { get { return GetValue<string>("TypeCode"); } set { SetValue("TypeCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("SpecimenRole", "specimenRole", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenRole)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class SpecimenCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.ISpecimenCollection
    {
        public SpecimenCollection() : base(typeof(global::HL7SDK.Cda.ISpecimen)) { }
        bool global::HL7SDK.Cda.ISpecimenCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.ISpecimenCollection.Add(global::HL7SDK.Cda.ISpecimen @value) { AddItem(@value); }
        void global::HL7SDK.Cda.ISpecimenCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.ISpecimenCollection.Contains(global::HL7SDK.Cda.ISpecimen @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.ISpecimenCollection.IndexOf(global::HL7SDK.Cda.ISpecimen item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.ISpecimenCollection.Exchange(global::HL7SDK.Cda.ISpecimen item1, global::HL7SDK.Cda.ISpecimen item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.ISpecimenCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.ISpecimen global::HL7SDK.Cda.ISpecimenCollection.Append() { var item = new Specimen(); AddItem(item); return item; }
        global::HL7SDK.Cda.ISpecimen global::HL7SDK.Cda.ISpecimenCollection.this[int index] { get { return (global::HL7SDK.Cda.ISpecimen)List[index]; } }
        int global::HL7SDK.Cda.ISpecimenCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.ISpecimen> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.ISpecimen>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.ISpecimen>(List).GetEnumerator(); }
    }
    public partial class SpecimenRole : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ISpecimenRole
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ISpecimenRole); } }
        internal override string Tag { get { return "SpecimenRole"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.IPlayingEntity SpecimenPlayingEntity { get { return GetOrCreate<global::HL7SDK.Cda.IPlayingEntity>("SpecimenPlayingEntity", () => new PlayingEntity()); } set { SetValue("SpecimenPlayingEntity", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.RoleClassSpecimen ClassCode { get { return GetValue<global::HL7SDK.Cda.RoleClassSpecimen>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public bool ClassCodeSpecified { get { return GetValue<bool>("ClassCodeSpecified"); } set { SetValue("ClassCodeSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("SpecimenPlayingEntity", "specimenPlayingEntity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPlayingEntity)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.RoleClassSpecimen)),
            new global::HL7SDK.PropMeta("ClassCodeSpecified", "classCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocBr : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocBr
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocBr); } }
        internal override string Tag { get { return "br"; } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocCaption : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocCaption
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocCaption); } }
        internal override string Tag { get { return "caption"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocCol : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocCol
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocCol); } }
        internal override string Tag { get { return "col"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public string Span { get { return GetValue<string>("Span"); } set { SetValue("Span", value); } }
        public string Width { get { return GetValue<string>("Width"); } set { SetValue("Width", value); } }
        public global::HL7SDK.Cda.StrucDocColAlign Align { get { return GetValue<global::HL7SDK.Cda.StrucDocColAlign>("Align"); } set { SetValue("Align", value); } }
        public bool AlignSpecified { get { return GetValue<bool>("AlignSpecified"); } set { SetValue("AlignSpecified", value); } }
        public string Char { get { return GetValue<string>("Char"); } set { SetValue("Char", value); } }
        public string Charoff { get { return GetValue<string>("Charoff"); } set { SetValue("Charoff", value); } }
        public global::HL7SDK.Cda.StrucDocColValign Valign { get { return GetValue<global::HL7SDK.Cda.StrucDocColValign>("Valign"); } set { SetValue("Valign", value); } }
        public bool ValignSpecified { get { return GetValue<bool>("ValignSpecified"); } set { SetValue("ValignSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Span", "span", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Width", "width", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Align", "align", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocColAlign)),
            new global::HL7SDK.PropMeta("AlignSpecified", "alignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Char", "char", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Charoff", "charoff", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Valign", "valign", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocColValign)),
            new global::HL7SDK.PropMeta("ValignSpecified", "valignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocColCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IStrucDocColCollection
    {
        public StrucDocColCollection() : base(typeof(global::HL7SDK.Cda.IStrucDocCol)) { }
        bool global::HL7SDK.Cda.IStrucDocColCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IStrucDocColCollection.Add(global::HL7SDK.Cda.IStrucDocCol @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IStrucDocColCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IStrucDocColCollection.Contains(global::HL7SDK.Cda.IStrucDocCol @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IStrucDocColCollection.IndexOf(global::HL7SDK.Cda.IStrucDocCol item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IStrucDocColCollection.Exchange(global::HL7SDK.Cda.IStrucDocCol item1, global::HL7SDK.Cda.IStrucDocCol item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IStrucDocColCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IStrucDocCol global::HL7SDK.Cda.IStrucDocColCollection.Append() { var item = new StrucDocCol(); AddItem(item); return item; }
        global::HL7SDK.Cda.IStrucDocCol global::HL7SDK.Cda.IStrucDocColCollection.this[int index] { get { return (global::HL7SDK.Cda.IStrucDocCol)List[index]; } }
        int global::HL7SDK.Cda.IStrucDocColCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IStrucDocCol> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IStrucDocCol>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IStrucDocCol>(List).GetEnumerator(); }
    }
    public partial class StrucDocColgroup : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocColgroup
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocColgroup); } }
        internal override string Tag { get { return "colgroup"; } }
        public global::HL7SDK.Cda.IStrucDocColCollection Col { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocColCollection>("Col", () => new StrucDocColCollection()); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public string Span { get { return GetValue<string>("Span"); } set { SetValue("Span", value); } }
        public string Width { get { return GetValue<string>("Width"); } set { SetValue("Width", value); } }
        public global::HL7SDK.Cda.StrucDocColgroupAlign Align { get { return GetValue<global::HL7SDK.Cda.StrucDocColgroupAlign>("Align"); } set { SetValue("Align", value); } }
        public bool AlignSpecified { get { return GetValue<bool>("AlignSpecified"); } set { SetValue("AlignSpecified", value); } }
        public string Char { get { return GetValue<string>("Char"); } set { SetValue("Char", value); } }
        public string Charoff { get { return GetValue<string>("Charoff"); } set { SetValue("Charoff", value); } }
        public global::HL7SDK.Cda.StrucDocColgroupValign Valign { get { return GetValue<global::HL7SDK.Cda.StrucDocColgroupValign>("Valign"); } set { SetValue("Valign", value); } }
        public bool ValignSpecified { get { return GetValue<bool>("ValignSpecified"); } set { SetValue("ValignSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Col", "col", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocColCollection)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Span", "span", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Width", "width", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Align", "align", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocColgroupAlign)),
            new global::HL7SDK.PropMeta("AlignSpecified", "alignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Char", "char", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Charoff", "charoff", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Valign", "valign", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocColgroupValign)),
            new global::HL7SDK.PropMeta("ValignSpecified", "valignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocContent : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocContent
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocContent); } }
        internal override string Tag { get { return "content"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.StrucDocContentRevised Revised { get { return GetValue<global::HL7SDK.Cda.StrucDocContentRevised>("Revised"); } set { SetValue("Revised", value); } }
        public bool RevisedSpecified { get { return GetValue<bool>("RevisedSpecified"); } set { SetValue("RevisedSpecified", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Revised", "revised", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocContentRevised)),
            new global::HL7SDK.PropMeta("RevisedSpecified", "revisedSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocElement : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocElement
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocElement); } }
        internal override string Tag { get { return "element"; } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocElementCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IStrucDocElementCollection
    {
        public StrucDocElementCollection() : base(typeof(object)) { }
        bool global::HL7SDK.Cda.IStrucDocElementCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IStrucDocElementCollection.Add(object item) { AddItem(item); }
        void global::HL7SDK.Cda.IStrucDocElementCollection.Clear() { List.Clear(); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IStrucDocElementCollection.GetEnumerator() { return List.GetEnumerator(); }
        object global::HL7SDK.Cda.IStrucDocElementCollection.this[int index] { get { return (object)List[index]; } }
        int global::HL7SDK.Cda.IStrucDocElementCollection.Count { get { return List.Count; } }
    }
    public partial class StrucDocFootnote : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocFootnote
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocFootnote); } }
        internal override string Tag { get { return "footnote"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocFootnoteRef : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocFootnoteRef
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocFootnoteRef); } }
        internal override string Tag { get { return "footnoteRef"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public string IDREF { get { return GetValue<string>("IDREF"); } set { SetValue("IDREF", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IDREF", "iDREF", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocItem : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocItem
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocItem); } }
        internal override string Tag { get { return "item"; } }
        public global::HL7SDK.Cda.IStrucDocCaption Caption { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocCaption>("Caption", () => new StrucDocCaption()); } set { SetValue("Caption", value); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Caption", "caption", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocCaption)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocItemCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IStrucDocItemCollection
    {
        public StrucDocItemCollection() : base(typeof(global::HL7SDK.Cda.IStrucDocItem)) { }
        bool global::HL7SDK.Cda.IStrucDocItemCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IStrucDocItemCollection.Add(global::HL7SDK.Cda.IStrucDocItem @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IStrucDocItemCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IStrucDocItemCollection.Contains(global::HL7SDK.Cda.IStrucDocItem @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IStrucDocItemCollection.IndexOf(global::HL7SDK.Cda.IStrucDocItem item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IStrucDocItemCollection.Exchange(global::HL7SDK.Cda.IStrucDocItem item1, global::HL7SDK.Cda.IStrucDocItem item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IStrucDocItemCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IStrucDocItem global::HL7SDK.Cda.IStrucDocItemCollection.Append() { var item = new StrucDocItem(); AddItem(item); return item; }
        global::HL7SDK.Cda.IStrucDocItem global::HL7SDK.Cda.IStrucDocItemCollection.this[int index] { get { return (global::HL7SDK.Cda.IStrucDocItem)List[index]; } }
        int global::HL7SDK.Cda.IStrucDocItemCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IStrucDocItem> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IStrucDocItem>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IStrucDocItem>(List).GetEnumerator(); }
    }
    public partial class StrucDocLinkHtml : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocLinkHtml
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocLinkHtml); } }
        internal override string Tag { get { return "linkHtml"; } }
        public string Name { get { return GetValue<string>("Name"); } set { SetValue("Name", value); } }
        public string Href { get { return GetValue<string>("Href"); } set { SetValue("Href", value); } }
        public string Rel { get { return GetValue<string>("Rel"); } set { SetValue("Rel", value); } }
        public string Rev { get { return GetValue<string>("Rev"); } set { SetValue("Rev", value); } }
        public string Title { get { return GetValue<string>("Title"); } set { SetValue("Title", value); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Href", "href", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Rel", "rel", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Rev", "rev", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Title", "title", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocList : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocList
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocList); } }
        internal override string Tag { get { return "list"; } }
        public global::HL7SDK.Cda.IStrucDocCaption Caption { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocCaption>("Caption", () => new StrucDocCaption()); } set { SetValue("Caption", value); } }
        public global::HL7SDK.Cda.IStrucDocItemCollection Item { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocItemCollection>("Item", () => new StrucDocItemCollection()); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.StrucDocListListType ListType { get { return GetValue<global::HL7SDK.Cda.StrucDocListListType>("ListType"); } set { SetValue("ListType", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Caption", "caption", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocCaption)),
            new global::HL7SDK.PropMeta("Item", "item", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocItemCollection)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ListType", "listType", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocListListType)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocParagraph : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocParagraph
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocParagraph); } }
        internal override string Tag { get { return "paragraph"; } }
        public global::HL7SDK.Cda.IStrucDocCaption Caption { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocCaption>("Caption", () => new StrucDocCaption()); } set { SetValue("Caption", value); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Caption", "caption", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocCaption)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocRenderMultiMedia : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocRenderMultiMedia
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocRenderMultiMedia); } }
        internal override string Tag { get { return "renderMultiMedia"; } }
        public global::HL7SDK.Cda.IStrucDocCaption Caption { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocCaption>("Caption", () => new StrucDocCaption()); } set { SetValue("Caption", value); } }
        public string ReferencedObject { get { return GetValue<string>("ReferencedObject"); } set { SetValue("ReferencedObject", value); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Caption", "caption", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocCaption)),
            new global::HL7SDK.PropMeta("ReferencedObject", "referencedObject", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocSub : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocSub
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocSub); } }
        internal override string Tag { get { return "sub"; } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocSup : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocSup
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocSup); } }
        internal override string Tag { get { return "sup"; } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocTable : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocTable
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocTable); } }
        internal override string Tag { get { return "table"; } }
        public global::HL7SDK.Cda.IStrucDocCaption Caption { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocCaption>("Caption", () => new StrucDocCaption()); } set { SetValue("Caption", value); } }
        public global::HL7SDK.Cda.IStrucDocThead Thead { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocThead>("Thead", () => new StrucDocThead()); } set { SetValue("Thead", value); } }
        public global::HL7SDK.Cda.IStrucDocTfoot Tfoot { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocTfoot>("Tfoot", () => new StrucDocTfoot()); } set { SetValue("Tfoot", value); } }
        public global::HL7SDK.Cda.IStrucDocTbodyCollection Tbody { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocTbodyCollection>("Tbody", () => new StrucDocTbodyCollection()); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public string Summary { get { return GetValue<string>("Summary"); } set { SetValue("Summary", value); } }
        public string Width { get { return GetValue<string>("Width"); } set { SetValue("Width", value); } }
        public string Border { get { return GetValue<string>("Border"); } set { SetValue("Border", value); } }
        public global::HL7SDK.Cda.StrucDocTableFrame Frame { get { return GetValue<global::HL7SDK.Cda.StrucDocTableFrame>("Frame"); } set { SetValue("Frame", value); } }
        public bool FrameSpecified { get { return GetValue<bool>("FrameSpecified"); } set { SetValue("FrameSpecified", value); } }
        public global::HL7SDK.Cda.StrucDocTableRules Rules { get { return GetValue<global::HL7SDK.Cda.StrucDocTableRules>("Rules"); } set { SetValue("Rules", value); } }
        public bool RulesSpecified { get { return GetValue<bool>("RulesSpecified"); } set { SetValue("RulesSpecified", value); } }
        public string Cellspacing { get { return GetValue<string>("Cellspacing"); } set { SetValue("Cellspacing", value); } }
        public string Cellpadding { get { return GetValue<string>("Cellpadding"); } set { SetValue("Cellpadding", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Caption", "caption", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocCaption)),
            new global::HL7SDK.PropMeta("Thead", "thead", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocThead)),
            new global::HL7SDK.PropMeta("Tfoot", "tfoot", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocTfoot)),
            new global::HL7SDK.PropMeta("Tbody", "tbody", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocTbodyCollection)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Summary", "summary", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Width", "width", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Border", "border", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Frame", "frame", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTableFrame)),
            new global::HL7SDK.PropMeta("FrameSpecified", "frameSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Rules", "rules", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTableRules)),
            new global::HL7SDK.PropMeta("RulesSpecified", "rulesSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Cellspacing", "cellspacing", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Cellpadding", "cellpadding", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocTbody : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocTbody
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocTbody); } }
        internal override string Tag { get { return "tbody"; } }
        public global::HL7SDK.Cda.IStrucDocTrCollection Tr { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocTrCollection>("Tr", () => new StrucDocTrCollection()); } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.StrucDocTbodyAlign Align { get { return GetValue<global::HL7SDK.Cda.StrucDocTbodyAlign>("Align"); } set { SetValue("Align", value); } }
        public bool AlignSpecified { get { return GetValue<bool>("AlignSpecified"); } set { SetValue("AlignSpecified", value); } }
        public string Char { get { return GetValue<string>("Char"); } set { SetValue("Char", value); } }
        public string Charoff { get { return GetValue<string>("Charoff"); } set { SetValue("Charoff", value); } }
        public global::HL7SDK.Cda.StrucDocTbodyValign Valign { get { return GetValue<global::HL7SDK.Cda.StrucDocTbodyValign>("Valign"); } set { SetValue("Valign", value); } }
        public bool ValignSpecified { get { return GetValue<bool>("ValignSpecified"); } set { SetValue("ValignSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("Tr", "tr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocTrCollection)),
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Align", "align", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTbodyAlign)),
            new global::HL7SDK.PropMeta("AlignSpecified", "alignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Char", "char", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Charoff", "charoff", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Valign", "valign", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTbodyValign)),
            new global::HL7SDK.PropMeta("ValignSpecified", "valignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocTbodyCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IStrucDocTbodyCollection
    {
        public StrucDocTbodyCollection() : base(typeof(global::HL7SDK.Cda.IStrucDocTbody)) { }
        bool global::HL7SDK.Cda.IStrucDocTbodyCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IStrucDocTbodyCollection.Add(global::HL7SDK.Cda.IStrucDocTbody @value) { AddItem(@value); }
        void global::HL7SDK.Cda.IStrucDocTbodyCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IStrucDocTbodyCollection.Contains(global::HL7SDK.Cda.IStrucDocTbody @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IStrucDocTbodyCollection.IndexOf(global::HL7SDK.Cda.IStrucDocTbody item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IStrucDocTbodyCollection.Exchange(global::HL7SDK.Cda.IStrucDocTbody item1, global::HL7SDK.Cda.IStrucDocTbody item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IStrucDocTbodyCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IStrucDocTbody global::HL7SDK.Cda.IStrucDocTbodyCollection.Append() { var item = new StrucDocTbody(); AddItem(item); return item; }
        global::HL7SDK.Cda.IStrucDocTbody global::HL7SDK.Cda.IStrucDocTbodyCollection.this[int index] { get { return (global::HL7SDK.Cda.IStrucDocTbody)List[index]; } }
        int global::HL7SDK.Cda.IStrucDocTbodyCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IStrucDocTbody> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IStrucDocTbody>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IStrucDocTbody>(List).GetEnumerator(); }
    }
    public partial class StrucDocTd : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocTd
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocTd); } }
        internal override string Tag { get { return "td"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public string Abbr { get { return GetValue<string>("Abbr"); } set { SetValue("Abbr", value); } }
        public string Axis { get { return GetValue<string>("Axis"); } set { SetValue("Axis", value); } }
        public string Headers { get { return GetValue<string>("Headers"); } set { SetValue("Headers", value); } }
        public global::HL7SDK.Cda.StrucDocTdScope Scope { get { return GetValue<global::HL7SDK.Cda.StrucDocTdScope>("Scope"); } set { SetValue("Scope", value); } }
        public bool ScopeSpecified { get { return GetValue<bool>("ScopeSpecified"); } set { SetValue("ScopeSpecified", value); } }
        public string Rowspan { get { return GetValue<string>("Rowspan"); } set { SetValue("Rowspan", value); } }
        public string Colspan { get { return GetValue<string>("Colspan"); } set { SetValue("Colspan", value); } }
        public global::HL7SDK.Cda.StrucDocTdAlign Align { get { return GetValue<global::HL7SDK.Cda.StrucDocTdAlign>("Align"); } set { SetValue("Align", value); } }
        public bool AlignSpecified { get { return GetValue<bool>("AlignSpecified"); } set { SetValue("AlignSpecified", value); } }
        public string Char { get { return GetValue<string>("Char"); } set { SetValue("Char", value); } }
        public string Charoff { get { return GetValue<string>("Charoff"); } set { SetValue("Charoff", value); } }
        public global::HL7SDK.Cda.StrucDocTdValign Valign { get { return GetValue<global::HL7SDK.Cda.StrucDocTdValign>("Valign"); } set { SetValue("Valign", value); } }
        public bool ValignSpecified { get { return GetValue<bool>("ValignSpecified"); } set { SetValue("ValignSpecified", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Abbr", "abbr", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Axis", "axis", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Headers", "headers", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Scope", "scope", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTdScope)),
            new global::HL7SDK.PropMeta("ScopeSpecified", "scopeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Rowspan", "rowspan", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Colspan", "colspan", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Align", "align", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTdAlign)),
            new global::HL7SDK.PropMeta("AlignSpecified", "alignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Char", "char", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Charoff", "charoff", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Valign", "valign", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTdValign)),
            new global::HL7SDK.PropMeta("ValignSpecified", "valignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocText : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocText
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocText); } }
        internal override string Tag { get { return "text"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocTfoot : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocTfoot
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocTfoot); } }
        internal override string Tag { get { return "tfoot"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.StrucDocTfootAlign Align { get { return GetValue<global::HL7SDK.Cda.StrucDocTfootAlign>("Align"); } set { SetValue("Align", value); } }
        public bool AlignSpecified { get { return GetValue<bool>("AlignSpecified"); } set { SetValue("AlignSpecified", value); } }
        public string Char { get { return GetValue<string>("Char"); } set { SetValue("Char", value); } }
        public string Charoff { get { return GetValue<string>("Charoff"); } set { SetValue("Charoff", value); } }
        public global::HL7SDK.Cda.StrucDocTfootValign Valign { get { return GetValue<global::HL7SDK.Cda.StrucDocTfootValign>("Valign"); } set { SetValue("Valign", value); } }
        public bool ValignSpecified { get { return GetValue<bool>("ValignSpecified"); } set { SetValue("ValignSpecified", value); } }
        public global::HL7SDK.Cda.IStrucDocTrCollection Tr { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocTrCollection>("Tr", () => new StrucDocTrCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Align", "align", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTfootAlign)),
            new global::HL7SDK.PropMeta("AlignSpecified", "alignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Char", "char", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Charoff", "charoff", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Valign", "valign", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTfootValign)),
            new global::HL7SDK.PropMeta("ValignSpecified", "valignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Tr", "tr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocTrCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocTh : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocTh
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocTh); } }
        internal override string Tag { get { return "th"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public string Abbr { get { return GetValue<string>("Abbr"); } set { SetValue("Abbr", value); } }
        public string Axis { get { return GetValue<string>("Axis"); } set { SetValue("Axis", value); } }
        public string Headers { get { return GetValue<string>("Headers"); } set { SetValue("Headers", value); } }
        public global::HL7SDK.Cda.StrucDocThScope Scope { get { return GetValue<global::HL7SDK.Cda.StrucDocThScope>("Scope"); } set { SetValue("Scope", value); } }
        public bool ScopeSpecified { get { return GetValue<bool>("ScopeSpecified"); } set { SetValue("ScopeSpecified", value); } }
        public string Rowspan { get { return GetValue<string>("Rowspan"); } set { SetValue("Rowspan", value); } }
        public string Colspan { get { return GetValue<string>("Colspan"); } set { SetValue("Colspan", value); } }
        public global::HL7SDK.Cda.StrucDocThAlign Align { get { return GetValue<global::HL7SDK.Cda.StrucDocThAlign>("Align"); } set { SetValue("Align", value); } }
        public bool AlignSpecified { get { return GetValue<bool>("AlignSpecified"); } set { SetValue("AlignSpecified", value); } }
        public string Char { get { return GetValue<string>("Char"); } set { SetValue("Char", value); } }
        public string Charoff { get { return GetValue<string>("Charoff"); } set { SetValue("Charoff", value); } }
        public global::HL7SDK.Cda.StrucDocThValign Valign { get { return GetValue<global::HL7SDK.Cda.StrucDocThValign>("Valign"); } set { SetValue("Valign", value); } }
        public bool ValignSpecified { get { return GetValue<bool>("ValignSpecified"); } set { SetValue("ValignSpecified", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Abbr", "abbr", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Axis", "axis", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Headers", "headers", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Scope", "scope", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocThScope)),
            new global::HL7SDK.PropMeta("ScopeSpecified", "scopeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Rowspan", "rowspan", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Colspan", "colspan", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Align", "align", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocThAlign)),
            new global::HL7SDK.PropMeta("AlignSpecified", "alignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Char", "char", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Charoff", "charoff", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Valign", "valign", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocThValign)),
            new global::HL7SDK.PropMeta("ValignSpecified", "valignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocThead : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocThead
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocThead); } }
        internal override string Tag { get { return "thead"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.StrucDocTheadAlign Align { get { return GetValue<global::HL7SDK.Cda.StrucDocTheadAlign>("Align"); } set { SetValue("Align", value); } }
        public bool AlignSpecified { get { return GetValue<bool>("AlignSpecified"); } set { SetValue("AlignSpecified", value); } }
        public string Char { get { return GetValue<string>("Char"); } set { SetValue("Char", value); } }
        public string Charoff { get { return GetValue<string>("Charoff"); } set { SetValue("Charoff", value); } }
        public global::HL7SDK.Cda.StrucDocTheadValign Valign { get { return GetValue<global::HL7SDK.Cda.StrucDocTheadValign>("Valign"); } set { SetValue("Valign", value); } }
        public bool ValignSpecified { get { return GetValue<bool>("ValignSpecified"); } set { SetValue("ValignSpecified", value); } }
        public global::HL7SDK.Cda.IStrucDocTrCollection Tr { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocTrCollection>("Tr", () => new StrucDocTrCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Align", "align", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTheadAlign)),
            new global::HL7SDK.PropMeta("AlignSpecified", "alignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Char", "char", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Charoff", "charoff", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Valign", "valign", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTheadValign)),
            new global::HL7SDK.PropMeta("ValignSpecified", "valignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Tr", "tr", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IStrucDocTrCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocTr : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStrucDocTr
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStrucDocTr); } }
        internal override string Tag { get { return "tr"; } }
        public string XmlId { get { return GetValue<string>("XmlId"); } set { SetValue("XmlId", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public string StyleCode { get { return GetValue<string>("StyleCode"); } set { SetValue("StyleCode", value); } }
        public global::HL7SDK.Cda.StrucDocTrAlign Align { get { return GetValue<global::HL7SDK.Cda.StrucDocTrAlign>("Align"); } set { SetValue("Align", value); } }
        public bool AlignSpecified { get { return GetValue<bool>("AlignSpecified"); } set { SetValue("AlignSpecified", value); } }
        public string Char { get { return GetValue<string>("Char"); } set { SetValue("Char", value); } }
        public string Charoff { get { return GetValue<string>("Charoff"); } set { SetValue("Charoff", value); } }
        public global::HL7SDK.Cda.StrucDocTrValign Valign { get { return GetValue<global::HL7SDK.Cda.StrucDocTrValign>("Valign"); } set { SetValue("Valign", value); } }
        public bool ValignSpecified { get { return GetValue<bool>("ValignSpecified"); } set { SetValue("ValignSpecified", value); } }
        public global::HL7SDK.Cda.IStrucDocElementCollection Items { get { return GetOrCreate<global::HL7SDK.Cda.IStrucDocElementCollection>("Items", () => new StrucDocElementCollection()); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("XmlId", "ID", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("StyleCode", "styleCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Align", "align", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTrAlign)),
            new global::HL7SDK.PropMeta("AlignSpecified", "alignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Char", "char", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Charoff", "charoff", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Valign", "valign", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.StrucDocTrValign)),
            new global::HL7SDK.PropMeta("ValignSpecified", "valignSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Items", "items", global::HL7SDK.PropKind.Items, typeof(global::HL7SDK.Cda.IStrucDocElementCollection)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class StrucDocTrCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.IStrucDocTrCollection
    {
        public StrucDocTrCollection() : base(typeof(global::HL7SDK.Cda.IStrucDocTr)) { }
        bool global::HL7SDK.Cda.IStrucDocTrCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.IStrucDocTrCollection.Add(global::HL7SDK.Cda.IStrucDocTr @value) { AddItem(@value); }
        global::HL7SDK.Cda.IStrucDocTr global::HL7SDK.Cda.IStrucDocTrCollection.Append() { var item = new StrucDocTr(); AddItem(item); return item; }
        void global::HL7SDK.Cda.IStrucDocTrCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.IStrucDocTrCollection.Contains(global::HL7SDK.Cda.IStrucDocTr @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.IStrucDocTrCollection.IndexOf(global::HL7SDK.Cda.IStrucDocTr item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.IStrucDocTrCollection.Exchange(global::HL7SDK.Cda.IStrucDocTr item1, global::HL7SDK.Cda.IStrucDocTr item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.IStrucDocTrCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.IStrucDocTr global::HL7SDK.Cda.IStrucDocTrCollection.this[int index] { get { return (global::HL7SDK.Cda.IStrucDocTr)List[index]; } }
        int global::HL7SDK.Cda.IStrucDocTrCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.IStrucDocTr> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.IStrucDocTr>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.IStrucDocTr>(List).GetEnumerator(); }
    }
    public partial class StructuredBody : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IStructuredBody
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IStructuredBody); } }
        internal override string Tag { get { return "StructuredBody"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE ConfidentialityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("ConfidentialityCode", () => new CE()); } set { SetValue("ConfidentialityCode", value); } }
        public global::HL7SDK.Cda.ICS LanguageCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("LanguageCode", () => new CS()); } set { SetValue("LanguageCode", value); } }
        public global::HL7SDK.Cda.IComponent3Collection Component { get { return GetOrCreate<global::HL7SDK.Cda.IComponent3Collection>("Component", () => new Component3Collection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string MoodCode { get { return GetValue<string>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("ConfidentialityCode", "confidentialityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("LanguageCode", "languageCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("Component", "component", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IComponent3Collection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Subject : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ISubject
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ISubject); } }
        internal override string Tag { get { return "Subject"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICE AwarenessCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("AwarenessCode", () => new CE()); } set { SetValue("AwarenessCode", value); } }
        public global::HL7SDK.Cda.IRelatedSubject RelatedSubject { get { return GetOrCreate<global::HL7SDK.Cda.IRelatedSubject>("RelatedSubject", () => new RelatedSubject()); } set { SetValue("RelatedSubject", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ParticipationTargetSubject TypeCode { get { return GetValue<global::HL7SDK.Cda.ParticipationTargetSubject>("TypeCode"); } set { SetValue("TypeCode", value); } }
        public bool TypeCodeSpecified { get { return GetValue<bool>("TypeCodeSpecified"); } set { SetValue("TypeCodeSpecified", value); } }
        public string ContextControlCode { get { return GetValue<string>("ContextControlCode"); } set { SetValue("ContextControlCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("AwarenessCode", "awarenessCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("RelatedSubject", "relatedSubject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IRelatedSubject)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("TypeCode", "typeCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ParticipationTargetSubject)),
            new global::HL7SDK.PropMeta("TypeCodeSpecified", "typeCodeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("ContextControlCode", "contextControlCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class SubjectPerson : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ISubjectPerson
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ISubjectPerson); } }
        internal override string Tag { get { return "SubjectPerson"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IPNCollection Name { get { return GetOrCreate<global::HL7SDK.Cda.IPNCollection>("Name", () => new PNCollection()); } }
        public global::HL7SDK.Cda.ICE AdministrativeGenderCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("AdministrativeGenderCode", () => new CE()); } set { SetValue("AdministrativeGenderCode", value); } }
        public global::HL7SDK.Cda.ITS BirthTime { get { return GetOrCreate<global::HL7SDK.Cda.ITS>("BirthTime", () => new TS()); } set { SetValue("BirthTime", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public string DeterminerCode { get { return GetValue<string>("DeterminerCode"); } set { SetValue("DeterminerCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Name", "name", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPNCollection)),
            new global::HL7SDK.PropMeta("AdministrativeGenderCode", "administrativeGenderCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("BirthTime", "birthTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITS)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("DeterminerCode", "determinerCode", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class SubstanceAdministration : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ISubstanceAdministration
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ISubstanceAdministration); } }
        internal override string Tag { get { return "SubstanceAdministration"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.ICS StatusCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("StatusCode", () => new CS()); } set { SetValue("StatusCode", value); } }
        public global::HL7SDK.Cda.ISXCM_TSCollection EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.ISXCM_TSCollection>("EffectiveTime", () => new SXCM_TSCollection()); } }
        public global::HL7SDK.Cda.ICE PriorityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("PriorityCode", () => new CE()); } set { SetValue("PriorityCode", value); } }
        public global::HL7SDK.Cda.IIVL_INT RepeatNumber { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_INT>("RepeatNumber", () => new IVL_INT()); } set { SetValue("RepeatNumber", value); } }
        public global::HL7SDK.Cda.ICE RouteCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("RouteCode", () => new CE()); } set { SetValue("RouteCode", value); } }
        public global::HL7SDK.Cda.ICDCollection ApproachSiteCode { get { return GetOrCreate<global::HL7SDK.Cda.ICDCollection>("ApproachSiteCode", () => new CDCollection()); } }
        public global::HL7SDK.Cda.IIVL_PQ DoseQuantity { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_PQ>("DoseQuantity", () => new IVL_PQ()); } set { SetValue("DoseQuantity", value); } }
        public global::HL7SDK.Cda.IIVL_PQ RateQuantity { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_PQ>("RateQuantity", () => new IVL_PQ()); } set { SetValue("RateQuantity", value); } }
        public global::HL7SDK.Cda.IRTO_PQ_PQ MaxDoseQuantity { get { return GetOrCreate<global::HL7SDK.Cda.IRTO_PQ_PQ>("MaxDoseQuantity", () => new RTO_PQ_PQ()); } set { SetValue("MaxDoseQuantity", value); } }
        public global::HL7SDK.Cda.ICE AdministrationUnitCode { get { return GetOrCreate<global::HL7SDK.Cda.ICE>("AdministrationUnitCode", () => new CE()); } set { SetValue("AdministrationUnitCode", value); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.ISpecimenCollection Specimen { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenCollection>("Specimen", () => new SpecimenCollection()); } }
        public global::HL7SDK.Cda.IConsumable Consumable { get { return GetOrCreate<global::HL7SDK.Cda.IConsumable>("Consumable", () => new Consumable()); } set { SetValue("Consumable", value); } }
        public global::HL7SDK.Cda.IPerformer2Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer2Collection>("Performer", () => new Performer2Collection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IParticipant2Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant2Collection>("Participant", () => new Participant2Collection()); } }
        public global::HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship { get { return GetOrCreate<global::HL7SDK.Cda.IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection()); } }
        public global::HL7SDK.Cda.IReferenceCollection Reference { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceCollection>("Reference", () => new ReferenceCollection()); } }
        public global::HL7SDK.Cda.IPreconditionCollection Precondition { get { return GetOrCreate<global::HL7SDK.Cda.IPreconditionCollection>("Precondition", () => new PreconditionCollection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public string ClassCode { get { return GetValue<string>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public global::HL7SDK.Cda.x_DocumentSubstanceMood MoodCode { get { return GetValue<global::HL7SDK.Cda.x_DocumentSubstanceMood>("MoodCode"); } set { SetValue("MoodCode", value); } }
        public bool NegationInd { get { return GetValue<bool>("NegationInd"); } set { SetValue("NegationInd", value); } }
        public bool NegationIndSpecified { get { return GetValue<bool>("NegationIndSpecified"); } set { SetValue("NegationIndSpecified", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("StatusCode", "statusCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISXCM_TSCollection)),
            new global::HL7SDK.PropMeta("PriorityCode", "priorityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("RepeatNumber", "repeatNumber", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_INT)),
            new global::HL7SDK.PropMeta("RouteCode", "routeCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("ApproachSiteCode", "approachSiteCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICDCollection)),
            new global::HL7SDK.PropMeta("DoseQuantity", "doseQuantity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_PQ)),
            new global::HL7SDK.PropMeta("RateQuantity", "rateQuantity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_PQ)),
            new global::HL7SDK.PropMeta("MaxDoseQuantity", "maxDoseQuantity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IRTO_PQ_PQ)),
            new global::HL7SDK.PropMeta("AdministrationUnitCode", "administrationUnitCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICE)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Specimen", "specimen", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenCollection)),
            new global::HL7SDK.PropMeta("Consumable", "consumable", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IConsumable)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer2Collection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant2Collection)),
            new global::HL7SDK.PropMeta("EntryRelationship", "entryRelationship", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntryRelationshipCollection)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceCollection)),
            new global::HL7SDK.PropMeta("Precondition", "precondition", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPreconditionCollection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_DocumentSubstanceMood)),
            new global::HL7SDK.PropMeta("NegationInd", "negationInd", global::HL7SDK.PropKind.Attr, typeof(bool)),
            new global::HL7SDK.PropMeta("NegationIndSpecified", "negationIndSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class Supply : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ISupply
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ISupply); } }
        internal override string Tag { get { return "Supply"; } }
        public global::HL7SDK.Cda.ICSCollection RealmCode { get { return GetOrCreate<global::HL7SDK.Cda.ICSCollection>("RealmCode", () => new CSCollection()); } }
        public global::HL7SDK.Cda.IInfrastructureRoottypeId TypeId { get { return GetOrCreate<global::HL7SDK.Cda.IInfrastructureRoottypeId>("TypeId", () => new InfrastructureRoottypeId()); } set { SetValue("TypeId", value); } }
        public global::HL7SDK.Cda.IIICollection TemplateId { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("TemplateId", () => new IICollection()); } }
        public global::HL7SDK.Cda.IIICollection Id { get { return GetOrCreate<global::HL7SDK.Cda.IIICollection>("Id", () => new IICollection()); } }
        public global::HL7SDK.Cda.ICD Code { get { return GetOrCreate<global::HL7SDK.Cda.ICD>("Code", () => new CD()); } set { SetValue("Code", value); } }
        public global::HL7SDK.Cda.IED Text { get { return GetOrCreate<global::HL7SDK.Cda.IED>("Text", () => new ED()); } set { SetValue("Text", value); } }
        public global::HL7SDK.Cda.ICS StatusCode { get { return GetOrCreate<global::HL7SDK.Cda.ICS>("StatusCode", () => new CS()); } set { SetValue("StatusCode", value); } }
        public global::HL7SDK.Cda.ISXCM_TSCollection EffectiveTime { get { return GetOrCreate<global::HL7SDK.Cda.ISXCM_TSCollection>("EffectiveTime", () => new SXCM_TSCollection()); } }
        public global::HL7SDK.Cda.ICECollection PriorityCode { get { return GetOrCreate<global::HL7SDK.Cda.ICECollection>("PriorityCode", () => new CECollection()); } }
        public global::HL7SDK.Cda.IIVL_INT RepeatNumber { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_INT>("RepeatNumber", () => new IVL_INT()); } set { SetValue("RepeatNumber", value); } }
        public global::HL7SDK.Cda.IBL IndependentInd { get { return GetOrCreate<global::HL7SDK.Cda.IBL>("IndependentInd", () => new BL()); } set { SetValue("IndependentInd", value); } }
        public global::HL7SDK.Cda.IPQ Quantity { get { return GetOrCreate<global::HL7SDK.Cda.IPQ>("Quantity", () => new PQ()); } set { SetValue("Quantity", value); } }
        public global::HL7SDK.Cda.IIVL_TS ExpectedUseTime { get { return GetOrCreate<global::HL7SDK.Cda.IIVL_TS>("ExpectedUseTime", () => new IVL_TS()); } set { SetValue("ExpectedUseTime", value); } }
        public global::HL7SDK.Cda.ISubject Subject { get { return GetOrCreate<global::HL7SDK.Cda.ISubject>("Subject", () => new Subject()); } set { SetValue("Subject", value); } }
        public global::HL7SDK.Cda.ISpecimenCollection Specimen { get { return GetOrCreate<global::HL7SDK.Cda.ISpecimenCollection>("Specimen", () => new SpecimenCollection()); } }
        public global::HL7SDK.Cda.IProduct Product { get { return GetOrCreate<global::HL7SDK.Cda.IProduct>("Product", () => new Product()); } set { SetValue("Product", value); } }
        public global::HL7SDK.Cda.IPerformer2Collection Performer { get { return GetOrCreate<global::HL7SDK.Cda.IPerformer2Collection>("Performer", () => new Performer2Collection()); } }
        public global::HL7SDK.Cda.IAuthorCollection Author { get { return GetOrCreate<global::HL7SDK.Cda.IAuthorCollection>("Author", () => new AuthorCollection()); } }
        public global::HL7SDK.Cda.IInformant12Collection Informant { get { return GetOrCreate<global::HL7SDK.Cda.IInformant12Collection>("Informant", () => new Informant12Collection()); } }
        public global::HL7SDK.Cda.IParticipant2Collection Participant { get { return GetOrCreate<global::HL7SDK.Cda.IParticipant2Collection>("Participant", () => new Participant2Collection()); } }
        public global::HL7SDK.Cda.IEntryRelationshipCollection EntryRelationship { get { return GetOrCreate<global::HL7SDK.Cda.IEntryRelationshipCollection>("EntryRelationship", () => new EntryRelationshipCollection()); } }
        public global::HL7SDK.Cda.IReferenceCollection Reference { get { return GetOrCreate<global::HL7SDK.Cda.IReferenceCollection>("Reference", () => new ReferenceCollection()); } }
        public global::HL7SDK.Cda.IPreconditionCollection Precondition { get { return GetOrCreate<global::HL7SDK.Cda.IPreconditionCollection>("Precondition", () => new PreconditionCollection()); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ActClassSupply ClassCode { get { return GetValue<global::HL7SDK.Cda.ActClassSupply>("ClassCode"); } set { SetValue("ClassCode", value); } }
        public global::HL7SDK.Cda.x_DocumentSubstanceMood MoodCode { get { return GetValue<global::HL7SDK.Cda.x_DocumentSubstanceMood>("MoodCode"); } set { SetValue("MoodCode", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("RealmCode", "realmCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICSCollection)),
            new global::HL7SDK.PropMeta("TypeId", "typeId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInfrastructureRoottypeId)),
            new global::HL7SDK.PropMeta("TemplateId", "templateId", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Id", "id", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIICollection)),
            new global::HL7SDK.PropMeta("Code", "code", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICD)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IED)),
            new global::HL7SDK.PropMeta("StatusCode", "statusCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICS)),
            new global::HL7SDK.PropMeta("EffectiveTime", "effectiveTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISXCM_TSCollection)),
            new global::HL7SDK.PropMeta("PriorityCode", "priorityCode", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ICECollection)),
            new global::HL7SDK.PropMeta("RepeatNumber", "repeatNumber", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_INT)),
            new global::HL7SDK.PropMeta("IndependentInd", "independentInd", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IBL)),
            new global::HL7SDK.PropMeta("Quantity", "quantity", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPQ)),
            new global::HL7SDK.PropMeta("ExpectedUseTime", "expectedUseTime", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IIVL_TS)),
            new global::HL7SDK.PropMeta("Subject", "subject", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISubject)),
            new global::HL7SDK.PropMeta("Specimen", "specimen", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISpecimenCollection)),
            new global::HL7SDK.PropMeta("Product", "product", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IProduct)),
            new global::HL7SDK.PropMeta("Performer", "performer", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPerformer2Collection)),
            new global::HL7SDK.PropMeta("Author", "author", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IAuthorCollection)),
            new global::HL7SDK.PropMeta("Informant", "informant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IInformant12Collection)),
            new global::HL7SDK.PropMeta("Participant", "participant", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IParticipant2Collection)),
            new global::HL7SDK.PropMeta("EntryRelationship", "entryRelationship", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IEntryRelationshipCollection)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IReferenceCollection)),
            new global::HL7SDK.PropMeta("Precondition", "precondition", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.IPreconditionCollection)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("ClassCode", "classCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.ActClassSupply)),
            new global::HL7SDK.PropMeta("MoodCode", "moodCode", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.x_DocumentSubstanceMood)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class TEL : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ITEL
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ITEL); } }
        internal override string Tag { get { return "TEL"; } }
        public global::HL7SDK.Cda.ISXCM_TSCollection UseablePeriod { get { return GetOrCreate<global::HL7SDK.Cda.ISXCM_TSCollection>("UseablePeriod", () => new SXCM_TSCollection()); } }
        public string Use { get { return GetValue<string>("Use"); } set { SetValue("Use", value); } }
        public string Value { get { return GetValue<string>("Value"); } set { SetValue("Value", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("UseablePeriod", "useablePeriod", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ISXCM_TSCollection)),
            new global::HL7SDK.PropMeta("Use", "use", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class TELCollection : global::HL7SDK.Cda.CdaCollection, global::HL7SDK.Cda.ITELCollection
    {
        public TELCollection() : base(typeof(global::HL7SDK.Cda.ITEL)) { }
        bool global::HL7SDK.Cda.ITELCollection.Delete(object index) { return DeleteItem(index); }
        void global::HL7SDK.Cda.ITELCollection.Add(global::HL7SDK.Cda.ITEL @value) { AddItem(@value); }
        global::HL7SDK.Cda.ITEL global::HL7SDK.Cda.ITELCollection.Append() { var item = new TEL(); AddItem(item); return item; }
        void global::HL7SDK.Cda.ITELCollection.Clear() { List.Clear(); }
        bool global::HL7SDK.Cda.ITELCollection.Contains(global::HL7SDK.Cda.ITEL @value) { return IndexOfItem(@value) >= 0; }
        int global::HL7SDK.Cda.ITELCollection.IndexOf(global::HL7SDK.Cda.ITEL item) { return IndexOfItem(item); }
        void global::HL7SDK.Cda.ITELCollection.Exchange(global::HL7SDK.Cda.ITEL item1, global::HL7SDK.Cda.ITEL item2) { ExchangeItems(item1, item2); }
        global::System.Collections.IEnumerator global::HL7SDK.Cda.ITELCollection.GetEnumerator() { return List.GetEnumerator(); }
        global::HL7SDK.Cda.ITEL global::HL7SDK.Cda.ITELCollection.this[int index] { get { return (global::HL7SDK.Cda.ITEL)List[index]; } }
        int global::HL7SDK.Cda.ITELCollection.Count { get { return List.Count; } }
        global::System.Collections.Generic.IEnumerator<global::HL7SDK.Cda.ITEL> global::System.Collections.Generic.IEnumerable<global::HL7SDK.Cda.ITEL>.GetEnumerator() { return global::System.Linq.Enumerable.Cast<global::HL7SDK.Cda.ITEL>(List).GetEnumerator(); }
    }
    public partial class TS : global::HL7SDK.HL73Object, global::HL7SDK.Cda.ITS
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.ITS); } }
        internal override string Tag { get { return "TS"; } }
        public global::System.DateTime AsDateTime { get { return GetValue<global::System.DateTime>("AsDateTime"); } set { SetValue("AsDateTime", value); } }
        public bool DateTimeSpecified { get { return GetValue<bool>("DateTimeSpecified"); } }
        public string Value { get { return GetValue<string>("Value"); } set { SetValue("Value", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public global::HL7SDK.Cda.ITS Init(global::System.DateTime @value) { throw new global::System.NotSupportedException(); }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("AsDateTime", "dateTime", global::HL7SDK.PropKind.Attr, typeof(global::System.DateTime)),
            new global::HL7SDK.PropMeta("DateTimeSpecified", "dateTimeSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("Value", "value", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpadditionalLocator : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpadditionalLocator
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpadditionalLocator); } }
        internal override string Tag { get { return "additionalLocator"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpbuildingNumberSuffix : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpbuildingNumberSuffix
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpbuildingNumberSuffix); } }
        internal override string Tag { get { return "buildingNumberSuffix"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpcareOf : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpcareOf
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpcareOf); } }
        internal override string Tag { get { return "careOf"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpcensusTract : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpcensusTract
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpcensusTract); } }
        internal override string Tag { get { return "censusTract"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpcity : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iadxpcity
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iadxpcity); } }
        internal override string Tag { get { return "city"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iadxpcity Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpcountry : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iadxpcountry
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iadxpcountry); } }
        internal override string Tag { get { return "country"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iadxpcountry Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpcounty : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iadxpcounty
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iadxpcounty); } }
        internal override string Tag { get { return "county"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iadxpcounty Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpdelimiter : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iadxpdelimiter
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iadxpdelimiter); } }
        internal override string Tag { get { return "delimiter"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iadxpdelimiter Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpdeliveryAddressLine : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpdeliveryAddressLine
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpdeliveryAddressLine); } }
        internal override string Tag { get { return "deliveryAddressLine"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpdeliveryAddressLine Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpdeliveryInstallationArea : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpdeliveryInstallationArea
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpdeliveryInstallationArea); } }
        internal override string Tag { get { return "deliveryInstallationArea"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpdeliveryInstallationArea Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpdeliveryInstallationQualifier : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpdeliveryInstallationQualifier
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpdeliveryInstallationQualifier); } }
        internal override string Tag { get { return "deliveryInstallationQualifier"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpdeliveryInstallationQualifier Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpdeliveryInstallationType : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpdeliveryInstallationType
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpdeliveryInstallationType); } }
        internal override string Tag { get { return "deliveryInstallationType"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpdeliveryInstallationType Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpdeliveryMode : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpdeliveryMode
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpdeliveryMode); } }
        internal override string Tag { get { return "deliveryMode"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpdeliveryMode Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpdeliveryModeIdentifier : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpdeliveryModeIdentifier
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpdeliveryModeIdentifier); } }
        internal override string Tag { get { return "deliveryModeIdentifier"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpdeliveryModeIdentifier Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpdirection : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iadxpdirection
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iadxpdirection); } }
        internal override string Tag { get { return "direction"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iadxpdirection Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxphouseNumber : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxphouseNumber
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxphouseNumber); } }
        internal override string Tag { get { return "houseNumber"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxphouseNumber Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxphouseNumberNumeric : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxphouseNumberNumeric
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxphouseNumberNumeric); } }
        internal override string Tag { get { return "houseNumberNumeric"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxphouseNumberNumeric Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxppostBox : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxppostBox
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxppostBox); } }
        internal override string Tag { get { return "postBox"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxppostBox Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxppostalCode : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxppostalCode
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxppostalCode); } }
        internal override string Tag { get { return "postalCode"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxppostalCode Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpprecinct : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iadxpprecinct
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iadxpprecinct); } }
        internal override string Tag { get { return "precinct"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iadxpprecinct Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpstate : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iadxpstate
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iadxpstate); } }
        internal override string Tag { get { return "state"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iadxpstate Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpstreetAddressLine : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpstreetAddressLine
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpstreetAddressLine); } }
        internal override string Tag { get { return "streetAddressLine"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpstreetAddressLine Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpstreetName : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpstreetName
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpstreetName); } }
        internal override string Tag { get { return "streetName"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpstreetName Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpstreetNameBase : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpstreetNameBase
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpstreetNameBase); } }
        internal override string Tag { get { return "streetNameBase"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpstreetNameBase Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpstreetNameType : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpstreetNameType
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpstreetNameType); } }
        internal override string Tag { get { return "streetNameType"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpstreetNameType Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpunitID : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpunitID
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpunitID); } }
        internal override string Tag { get { return "unitID"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpunitID Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class adxpunitType : global::HL7SDK.HL73Object, global::HL7SDK.Cda.IadxpunitType
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.IadxpunitType); } }
        internal override string Tag { get { return "unitType"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.IadxpunitType Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class endelimiter : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iendelimiter
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iendelimiter); } }
        internal override string Tag { get { return "delimiter"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public string Qualifier { get { return GetValue<string>("Qualifier"); } set { SetValue("Qualifier", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iendelimiter Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class enfamily : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Ienfamily
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Ienfamily); } }
        internal override string Tag { get { return "family"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public string Qualifier { get { return GetValue<string>("Qualifier"); } set { SetValue("Qualifier", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Ienfamily Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class engiven : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iengiven
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iengiven); } }
        internal override string Tag { get { return "given"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public string Qualifier { get { return GetValue<string>("Qualifier"); } set { SetValue("Qualifier", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iengiven Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class enprefix : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Ienprefix
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Ienprefix); } }
        internal override string Tag { get { return "prefix"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public string Qualifier { get { return GetValue<string>("Qualifier"); } set { SetValue("Qualifier", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Ienprefix Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class ensuffix : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Iensuffix
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Iensuffix); } }
        internal override string Tag { get { return "suffix"; } }
        public string PartType { get { return GetValue<string>("PartType"); } set { SetValue("PartType", value); } }
        public string Qualifier { get { return GetValue<string>("Qualifier"); } set { SetValue("Qualifier", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.Iensuffix Init(string @value) { Text = @value; return this; }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("PartType", "partType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Qualifier", "qualifier", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
    public partial class thumbnail : global::HL7SDK.HL73Object, global::HL7SDK.Cda.Ithumbnail
    {
        internal override global::System.Type Primary { get { return typeof(global::HL7SDK.Cda.Ithumbnail); } }
        internal override string Tag { get { return "thumbnail"; } }
        public byte[] IntegrityCheck { get { return GetValue<byte[]>("IntegrityCheck"); } set { SetValue("IntegrityCheck", value); } }
        public global::HL7SDK.Cda.ITEL Reference { get { return GetOrCreate<global::HL7SDK.Cda.ITEL>("Reference", () => new TEL()); } set { SetValue("Reference", value); } }
        public global::HL7SDK.Cda.Ithumbnail Thumbnail { get { return GetOrCreate<global::HL7SDK.Cda.Ithumbnail>("Thumbnail", () => new thumbnail()); } set { SetValue("Thumbnail", value); } }
        public string MediaType { get { return GetValue<string>("MediaType"); } set { SetValue("MediaType", value); } }
        public string Language { get { return GetValue<string>("Language"); } set { SetValue("Language", value); } }
        public global::HL7SDK.Cda.CompressionAlgorithm Compression { get { return GetValue<global::HL7SDK.Cda.CompressionAlgorithm>("Compression"); } set { SetValue("Compression", value); } }
        public bool CompressionSpecified { get { return GetValue<bool>("CompressionSpecified"); } set { SetValue("CompressionSpecified", value); } }
        public global::HL7SDK.Cda.IntegrityCheckAlgorithm IntegrityCheckAlgorithm { get { return GetValue<global::HL7SDK.Cda.IntegrityCheckAlgorithm>("IntegrityCheckAlgorithm"); } set { SetValue("IntegrityCheckAlgorithm", value); } }
        public global::HL7SDK.Cda.BinaryDataEncoding Representation { get { return GetValue<global::HL7SDK.Cda.BinaryDataEncoding>("Representation"); } set { SetValue("Representation", value); } }
        public string Text { get { return GetValue<string>("Text"); } set { SetValue("Text", value); } }
        public string NullFlavor { get { return GetValue<string>("NullFlavor"); } set { SetValue("NullFlavor", value); } }
        private static readonly global::HL7SDK.PropMeta[] _meta = new global::HL7SDK.PropMeta[] {
            new global::HL7SDK.PropMeta("IntegrityCheck", "integrityCheck", global::HL7SDK.PropKind.Attr, typeof(byte[])),
            new global::HL7SDK.PropMeta("Reference", "reference", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.ITEL)),
            new global::HL7SDK.PropMeta("Thumbnail", "thumbnail", global::HL7SDK.PropKind.Elem, typeof(global::HL7SDK.Cda.Ithumbnail)),
            new global::HL7SDK.PropMeta("MediaType", "mediaType", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Language", "language", global::HL7SDK.PropKind.Attr, typeof(string)),
            new global::HL7SDK.PropMeta("Compression", "compression", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.CompressionAlgorithm)),
            new global::HL7SDK.PropMeta("CompressionSpecified", "compressionSpecified", global::HL7SDK.PropKind.Skip, typeof(bool)),
            new global::HL7SDK.PropMeta("IntegrityCheckAlgorithm", "integrityCheckAlgorithm", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.IntegrityCheckAlgorithm)),
            new global::HL7SDK.PropMeta("Representation", "representation", global::HL7SDK.PropKind.Attr, typeof(global::HL7SDK.Cda.BinaryDataEncoding)),
            new global::HL7SDK.PropMeta("Text", "text", global::HL7SDK.PropKind.Text, typeof(string)),
            new global::HL7SDK.PropMeta("NullFlavor", "nullFlavor", global::HL7SDK.PropKind.Attr, typeof(string)),
        };
        internal override global::HL7SDK.PropMeta[] Meta { get { return _meta; } }
    }
}
