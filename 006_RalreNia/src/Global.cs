/// <summary>
/// Process-wide static string that any code can read or overwrite.
/// </summary>
public static class Global
{
    public static string CodiceMedicoLogin;
}
