// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): the Windows programs that register
// COM servers and .NET assemblies.
using System.IO;
using System.Runtime.InteropServices;

namespace Brarozo.Generic
{
    public static class GenericGlobal
    {
        public static class Programs
        {
            public const string REGSVR32_EXE = "regsvr32.exe";

            /// <summary>
            /// RegAsm of the running framework, e.g. C:\Windows\Microsoft.NET\Framework\v4.0.30319\RegAsm.exe.
            /// </summary>
            public static readonly string REGASM_EXE = Path.Combine(RuntimeEnvironment.GetRuntimeDirectory(), "RegAsm.exe");
        }
    }
}
