// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): a build number text such as
// "8.1.12.3" read as a version that sorts.
using System;

namespace Brarozo.Generic.IFormat
{
    public class BrarozoVersionEx
    {
        public BrarozoVersionEx(Version version)
        {
            Version = version;
        }

        public Version Version { get; private set; }

        /// <summary>
        /// A number that orders versions: each of the four parts takes four decimal digits (parts above 9999 count as
        /// 9999).
        /// </summary>
        public long SortIndex
        {
            get
            {
                long index = 0;
                foreach (var part in new[] { Version.Major, Version.Minor, Version.Build, Version.Revision })
                {
                    index = index * 10000 + Math.Min(Math.Max(part, 0), 9999);
                }
                return index;
            }
        }
    }

    public static class BrarozoVersionExtensions
    {
        /// <summary>
        /// Reads "a.b[.c[.d]]". Text that is not a version gives 0.0.0.0 when <paramref name="canDefault"/> is true
        /// and throws FormatException otherwise.
        /// </summary>
        public static BrarozoVersionEx ToBrarozoVersionEx(this string text, bool canDefault)
        {
            Version version;
            if (!Version.TryParse((text ?? string.Empty).Trim(), out version))
            {
                if (!canDefault)
                {
                    throw new FormatException(string.Format("[{0}] is not a version", text));
                }
                version = new Version(0, 0, 0, 0);
            }
            return new BrarozoVersionEx(version);
        }
    }
}
