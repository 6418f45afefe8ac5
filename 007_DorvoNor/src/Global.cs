namespace DorvoNor
{
    /// <summary>
    /// The connector's shared state. sistService is the SIST instance published on tcp 8283; the forms of this
    /// process call it directly, so the static last_* results of SIST are read in the same process.
    /// </summary>
    public static class Global
    {
        public static PridaLix.SIST sistService;
    }
}
