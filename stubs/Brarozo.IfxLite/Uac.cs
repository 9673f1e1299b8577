// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): starts a program as the signed-in
// standard user from an elevated process. Outside Windows there is no elevation to drop, so the program starts as
// the current user.
using System.Diagnostics;

namespace Brarozo.IfxLite.Uac
{
    public static class Uac
    {
        public static Process CreateProcessAsStandardUser(string exe, string arguments, string workingDirectory)
        {
            var startInfo = new ProcessStartInfo(exe, arguments)
            {
                UseShellExecute = false,
                WorkingDirectory = workingDirectory ?? string.Empty
            };
            return Process.Start(startInfo);
        }
    }
}
