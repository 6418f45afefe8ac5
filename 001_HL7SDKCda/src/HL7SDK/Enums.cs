/*
 * Declares the COM-visible enumerations that CDA element properties use for coded attributes, such
 * as table layout, act moods and relationship types. Every member has an explicit value counting
 * up from 0 in declaration order, and COM clients store and pass that number, so existing values
 * must not be renumbered or reordered. Several enums share member names under different numbers,
 * so convert between them by name, never by casting the value.
 */
namespace HL7SDK.Cda
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComVisibleAttribute(true) on the type puts the enum in the exported type library whatever
    /// the assembly-level ComVisible setting is.
    /// </summary>
    [ComVisibleAttribute(true)]
    public enum IntegrityCheckAlgorithm {
        /// <summary>
        /// SHA1 is 0, the value of an enum field that is never assigned, so an unset
        /// IntegrityCheckAlgorithm field reads as SHA1.
        /// </summary>
        SHA1 = 0,
        SHA256 = 1,
    }

    [ComVisibleAttribute(true)]
    public enum ParticipationPhysicalPerformer {
        /// <summary>
        /// With a single member, 0 is the only named value and also what
        /// default(ParticipationPhysicalPerformer) gives.
        /// </summary>
        PRF = 0,
    }

    [ComVisibleAttribute(true)]
    public enum ParticipationTargetLocation {
        LOC = 0,
    }

    [ComVisibleAttribute(true)]
    public enum ParticipationTargetSubject {
        SBJ = 0,
    }

    [ComVisibleAttribute(true)]
    public enum ProbabilityDistributionType {
        U = 0,
        N = 1,
        LN = 2,
        G = 3,
        E = 4,
        X2 = 5,
        T = 6,
        F = 7,
        B = 8,
    }

    [ComVisibleAttribute(true)]
    public enum RoleClassManufacturedProduct {
        MANU = 0,
    }

    [ComVisibleAttribute(true)]
    public enum RoleClassServiceDeliveryLocation {
        SDLOC = 0,
    }

    [ComVisibleAttribute(true)]
    public enum RoleClassSpecimen {
        SPEC = 0,
    }

    [ComVisibleAttribute(true)]
    public enum SetOperator {
        A = 0,
        E = 1,
        H = 2,
        I = 3,
        P = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocColAlign {
        /// <summary>
        /// Every StrucDoc*Align enum here repeats left 0 through char 4 in the same order, so a
        /// value cast from one to another keeps its name.
        /// </summary>
        left = 0,
        center = 1,
        right = 2,
        justify = 3,
        /// <summary>
        /// The @ escapes the keyword char so the member keeps the literal lowercase name.
        /// </summary>
        @char = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocColValign {
        /// <summary>
        /// Every StrucDoc*Valign enum here repeats top 0 through baseline 3 in the same order.
        /// </summary>
        top = 0,
        middle = 1,
        bottom = 2,
        baseline = 3,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocColgroupAlign {
        left = 0,
        center = 1,
        right = 2,
        justify = 3,
        @char = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocColgroupValign {
        top = 0,
        middle = 1,
        bottom = 2,
        baseline = 3,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocContentRevised {
        insert = 0,
        delete = 1,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocListListType {
        ordered = 0,
        unordered = 1,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTableFrame {
        /// <summary>
        /// The @ escapes the keyword void; at value 0 it is also the default frame.
        /// </summary>
        @void = 0,
        above = 1,
        below = 2,
        hsides = 3,
        lhs = 4,
        rhs = 5,
        vsides = 6,
        box = 7,
        border = 8,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTableRules {
        /// <summary>
        /// The values are sequential and the enum has no Flags attribute, so all at 4 is a member
        /// of its own, not a combination of groups, rows and cols.
        /// </summary>
        none = 0,
        groups = 1,
        rows = 2,
        cols = 3,
        all = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTbodyAlign {
        left = 0,
        center = 1,
        right = 2,
        justify = 3,
        @char = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTbodyValign {
        top = 0,
        middle = 1,
        bottom = 2,
        baseline = 3,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTdAlign {
        left = 0,
        center = 1,
        right = 2,
        justify = 3,
        @char = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTdScope {
        row = 0,
        col = 1,
        rowgroup = 2,
        colgroup = 3,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTdValign {
        top = 0,
        middle = 1,
        bottom = 2,
        baseline = 3,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTfootAlign {
        left = 0,
        center = 1,
        right = 2,
        justify = 3,
        @char = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTfootValign {
        top = 0,
        middle = 1,
        bottom = 2,
        baseline = 3,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocThAlign {
        left = 0,
        center = 1,
        right = 2,
        justify = 3,
        @char = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocThScope {
        row = 0,
        col = 1,
        rowgroup = 2,
        colgroup = 3,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocThValign {
        top = 0,
        middle = 1,
        bottom = 2,
        baseline = 3,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTheadAlign {
        left = 0,
        center = 1,
        right = 2,
        justify = 3,
        @char = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTheadValign {
        top = 0,
        middle = 1,
        bottom = 2,
        baseline = 3,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTrAlign {
        left = 0,
        center = 1,
        right = 2,
        justify = 3,
        @char = 4,
    }

    [ComVisibleAttribute(true)]
    public enum StrucDocTrValign {
        top = 0,
        middle = 1,
        bottom = 2,
        baseline = 3,
    }

    [ComVisibleAttribute(true)]
    public enum x_ActClassDocumentEntryAct {
        ACT = 0,
        ACCM = 1,
        CONS = 2,
        CTTEVENT = 3,
        INC = 4,
        INFRM = 5,
        PCPR = 6,
        REG = 7,
        SPCTRT = 8,
    }

    [ComVisibleAttribute(true)]
    public enum x_ActClassDocumentEntryOrganizer {
        BATTERY = 0,
        CLUSTER = 1,
    }

    [ComVisibleAttribute(true)]
    public enum x_ActMoodDocumentObservation {
        /// <summary>
        /// The first eight members match x_DocumentActMood in both name and number; GOL at 8
        /// appears only in this enum, so it has no counterpart in the other mood enums.
        /// </summary>
        INT = 0,
        APT = 1,
        ARQ = 2,
        DEF = 3,
        EVN = 4,
        PRMS = 5,
        PRP = 6,
        RQO = 7,
        GOL = 8,
    }

    [ComVisibleAttribute(true)]
    public enum x_ActRelationshipDocument {
        /// <summary>
        /// RPLC is 0 here but 1 in x_ActRelationshipExternalReference, one case of a shared name
        /// with different numbers.
        /// </summary>
        RPLC = 0,
        APND = 1,
        XFRM = 2,
    }

    [ComVisibleAttribute(true)]
    public enum x_ActRelationshipEntry {
        /// <summary>
        /// COMP is 0 here and in x_ActRelationshipEntryRelationship, but DRIV at 1 lines up with
        /// RSON there, so a value cast between the two changes meaning.
        /// </summary>
        COMP = 0,
        DRIV = 1,
    }

    [ComVisibleAttribute(true)]
    public enum x_ActRelationshipEntryRelationship {
        COMP = 0,
        RSON = 1,
        SPRT = 2,
        CAUS = 3,
        GEVL = 4,
        MFST = 5,
        REFR = 6,
        SAS = 7,
        SUBJ = 8,
    }

    [ComVisibleAttribute(true)]
    public enum x_ActRelationshipExternalReference {
        XCRPT = 0,
        RPLC = 1,
        SPRT = 2,
        ELNK = 3,
        REFR = 4,
        SUBJ = 5,
    }

    [ComVisibleAttribute(true)]
    public enum x_DocumentActMood {
        /// <summary>
        /// Same eight names and numbers as x_DocumentProcedureMood.
        /// </summary>
        INT = 0,
        APT = 1,
        ARQ = 2,
        DEF = 3,
        EVN = 4,
        PRMS = 5,
        PRP = 6,
        RQO = 7,
    }

    [ComVisibleAttribute(true)]
    public enum x_DocumentEncounterMood {
        /// <summary>
        /// DEF is absent, so EVN is 3, PRMS 4, PRP 5 and RQO 6, each one less than in
        /// x_DocumentActMood; casting EVN (3) into x_DocumentActMood yields DEF.
        /// </summary>
        INT = 0,
        APT = 1,
        ARQ = 2,
        EVN = 3,
        PRMS = 4,
        PRP = 5,
        RQO = 6,
    }

    [ComVisibleAttribute(true)]
    public enum x_DocumentProcedureMood {
        INT = 0,
        APT = 1,
        ARQ = 2,
        DEF = 3,
        EVN = 4,
        PRMS = 5,
        PRP = 6,
        RQO = 7,
    }

    [ComVisibleAttribute(true)]
    public enum x_DocumentSubject {
        PAT = 0,
        PRS = 1,
    }

    [ComVisibleAttribute(true)]
    public enum x_DocumentSubstanceMood {
        /// <summary>
        /// Only five moods: EVN is 1 here against 4 in x_DocumentActMood.
        /// </summary>
        INT = 0,
        EVN = 1,
        PRMS = 2,
        PRP = 3,
        RQO = 4,
    }

    [ComVisibleAttribute(true)]
    public enum x_EncounterParticipant {
        ADM = 0,
        ATND = 1,
        CON = 2,
        DIS = 3,
        REF = 4,
    }

    [ComVisibleAttribute(true)]
    public enum x_InformationRecipient {
        PRCP = 0,
        TRC = 1,
    }

    [ComVisibleAttribute(true)]
    public enum x_InformationRecipientRole {
        ASSIGNED = 0,
        HLTHCHRT = 1,
    }

    [ComVisibleAttribute(true)]
    public enum x_ServiceEventPerformer {
        /// <summary>
        /// PRF is 0 here, matching the sole member of ParticipationPhysicalPerformer, so these two
        /// enums agree on this name.
        /// </summary>
        PRF = 0,
        PPRF = 1,
        SPRF = 2,
    }

}
