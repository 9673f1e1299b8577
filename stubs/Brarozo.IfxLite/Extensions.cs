// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): reads the "Yes"/"No" flags the
// installer keeps in session properties and the registry.
using System;

namespace Brarozo.IfxLite
{
    public static class Extensions
    {
        /// <summary>
        /// True for "Yes" (case and surrounding spaces ignored); false for anything else, null included.
        /// </summary>
        public static bool IsYes(this string value)
        {
            return value != null && string.Equals(value.Trim(), "Yes", StringComparison.OrdinalIgnoreCase);
        }
    }
}
