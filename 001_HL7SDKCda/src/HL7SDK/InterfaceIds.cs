/*
 * Holds the GUID strings for CDA element interfaces and their collection interfaces as constants,
 * so a Guid attribute can name them through this class. A COM client binds to an interface by this
 * identifier, so changing a value gives the interface a new identity and breaks clients built
 * against the old one.
 */
namespace HL7SDK.Cda
{
    /// <summary>
    /// GUIDs of the COM interfaces that name theirs through this class.
    /// </summary>
    internal static class InterfaceIds
    {
        /// <summary>
        /// Each value is a hyphenated GUID without braces, the form the Guid attribute accepts;
        /// they are const strings because attribute arguments must be compile-time constants.
        /// </summary>
        public const string IComponent3Collection = "1f5e0485-ed84-3175-abba-a213de0a12a3";
        public const string IComponent4 = "716bd02f-b8e1-3050-ab58-a9bf3206c4c6";
        public const string IComponent4Collection = "fbc2fa11-bdf2-3614-9fe2-14e3b9282e6f";
        public const string IComponent5 = "16ceefe3-44f6-30d2-ae3d-93c3ebbbef78";
        public const string IComponent5Collection = "d17c383d-6c5a-3bab-89d9-531b68f65053";
        public const string IConsent = "76a42de0-b59c-3f40-9fa5-486b56dc6e54";
        public const string IConsentCollection = "c71b4a3d-f48a-3dba-be02-cd78c0b2a127";
        public const string IConsumable = "447fc9a5-2671-345b-b563-89df8588691e";
        public const string IConsumableCollection = "8be37b63-e0cb-3e77-8827-215e2a0b53cd";
        public const string ICriterion = "cc641079-8603-31a2-aaef-65601f61ca38";
        public const string ICriterionCollection = "0ee81f39-aa08-36ba-a5e0-2cd607aa40eb";
        public const string ICustodian = "fa08e61c-79a1-307c-af04-008a932826e7";
        public const string ICustodianCollection = "7d73ec70-9745-37ed-a3f2-c1e7e9820bd3";
        public const string ICustodianOrganization = "85d70c82-9a69-3a13-8241-9dcd12d244d7";
        public const string ICustodianOrganizationCollection = "a4b183f3-c5ca-347b-8565-35a8898b8ada";
        public const string IDataEnterer = "a2fff502-8075-3eed-8508-061d8e812e43";
        public const string IDataEntererCollection = "3068867d-bcb3-39c9-a2e1-2caa04c5d90c";
        public const string IDataTypeElement = "cc24eeca-50ee-34bc-93bf-0d0e7d81cd4e";
        public const string IDevice = "d71df1f3-1b5e-3ca0-91fb-48689c86a5f2";
        public const string IDeviceCollection = "17a8aac5-2a67-3474-83f8-f69b3ea3ce1c";
        public const string IDocumentationOf = "f7118d71-c49a-3063-8b03-824fea10af5c";
        public const string IDocumentationOfCollection = "46b43df7-f51c-3450-930f-300d8e3adeb6";
    }
}
