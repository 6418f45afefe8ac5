namespace HL7SDK.Cda
{
    /// <summary>
    /// DispIds shared by the collection interfaces (the same numbers the other collections write out).
    /// </summary>
    internal static class ComHelper
    {
        public enum DispId
        {
            _NewEnum = -4,
            Item = 0,
            Count = 1,
            Delete = 2,
            Add = 3,
            Append = 4,
            Clear = 5,
            Contains = 6,
            IndexOf = 7,
            Exchange = 8,
        }
    }

    /// <summary>
    /// Standard dispatch ids.
    /// </summary>
    internal static class DispatchId
    {
        public const int NewEnum = -4;
    }
}

namespace VALLANOR.HL7.Util
{
}

namespace HL7SDK.Runtime
{
}

namespace HL7SDK.Utility
{
}
