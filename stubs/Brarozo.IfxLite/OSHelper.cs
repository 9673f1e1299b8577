// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): the name and version of the operating
// system, for the installer's traces and reports.
using System;

namespace Brarozo.IfxLite.OS
{
    public interface IOSHelper
    {
        string OperatingSystemFullName { get; }
        string VersionNumberAsText { get; }
    }

    public static class OSHelperFactory
    {
        public static IOSHelper Helper { get; set; }

        static OSHelperFactory()
        {
            Helper = new OSHelper();
        }
    }

    internal class OSHelper : IOSHelper
    {
        /// <summary>
        /// E.g. "Microsoft Windows NT 10.0.19045.0" or "Unix 6.1.0.0".
        /// </summary>
        public string OperatingSystemFullName
        {
            get { return Environment.OSVersion.VersionString; }
        }

        /// <summary>
        /// E.g. "10.0.19045".
        /// </summary>
        public string VersionNumberAsText
        {
            get { return Environment.OSVersion.Version.ToString(3); }
        }
    }
}
