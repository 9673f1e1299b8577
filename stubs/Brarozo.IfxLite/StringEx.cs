// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): string slicing helpers.
namespace Brarozo.IfxLite
{
    public static class StringEx
    {
        /// <summary>
        /// The path with one trailing backslash, e.g. "D:" gives "D:\"; a path that ends in one stays as it is.
        /// </summary>
        public static string AddTrailingSlash(this string path)
        {
            return path.EndsWith(@"\") ? path : path + @"\";
        }

        /// <summary>
        /// The text before the first <paramref name="c"/>; the whole text when it has none.
        /// </summary>
        public static string LeftOf(this string text, char c)
        {
            var pos = text.IndexOf(c);
            return pos < 0 ? text : text.Substring(0, pos);
        }

        /// <summary>
        /// The text after the first <paramref name="c"/>; empty when it has none.
        /// </summary>
        public static string RightOf(this string text, char c)
        {
            var pos = text.IndexOf(c);
            return pos < 0 ? string.Empty : text.Substring(pos + 1);
        }

        /// <summary>
        /// The text from the first <paramref name="start"/> to the next <paramref name="end"/>, with both marks when
        /// <paramref name="withMarks"/> is true; empty when either mark is missing.
        /// </summary>
        public static string Between(this string text, char start, char end, bool withMarks)
        {
            var from = text.IndexOf(start);
            var to = from < 0 ? -1 : text.IndexOf(end, from + 1);
            if (to < 0)
            {
                return string.Empty;
            }
            return withMarks ? text.Substring(from, to - from + 1) : text.Substring(from + 1, to - from - 1);
        }
    }
}
