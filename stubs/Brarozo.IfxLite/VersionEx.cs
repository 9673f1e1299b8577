// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): version helpers the health check
// uses to compare and show build numbers.
using System;

namespace Brarozo.IfxLite
{
    public static class VersionEx
    {
        /// <summary>
        /// True for null and for a version whose parts are all zero or unset (e.g. 0.0 or 0.0.0.0).
        /// </summary>
        public static bool IsNullOrEmptyVersion(this Version version)
        {
            return version == null || ToVBVersion(version) == new Version(0, 0, 0, 0);
        }

        /// <summary>
        /// The version with four parts, unset parts as 0, so that "5.1" and "5.1.0.0" compare equal.
        /// </summary>
        public static Version ToVBVersion(this Version version)
        {
            if (version == null)
            {
                return new Version(0, 0, 0, 0);
            }
            return new Version(version.Major, version.Minor, Math.Max(version.Build, 0), Math.Max(version.Revision, 0));
        }

        /// <summary>
        /// The version as text, e.g. "v5.1.2.0" with the prefix or "5.1.2.0" without.
        /// </summary>
        public static string AsText(this Version version, bool withPrefix)
        {
            return (withPrefix ? "v" : string.Empty) + (version == null ? string.Empty : version.ToString());
        }
    }
}
