// Stand-in for dordalixnew.exe, the practice's main program (not in the first commit). ServiziTelematici starts it by
// name from its own folder when it hands the user back to the main program; this one says it started, and ends.
using System;

namespace Dordalixnew
{
    internal static class Program
    {
        private static int Main(string[] args)
        {
            Console.WriteLine("dordalixnew (stand-in for the practice's main program) started" +
                (args.Length > 0 ? " with " + string.Join(" ", args) : "") + "; ending.");
            return 0;
        }
    }
}
