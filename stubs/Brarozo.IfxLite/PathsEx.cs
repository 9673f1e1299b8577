// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): checks that a text is a usable
// absolute path.
using System;
using System.IO;
using System.Text;

namespace Brarozo.IfxLite
{
    public static class PathsEx
    {
        /// <summary>
        /// Sets <paramref name="isValid"/> to true for a rooted path without invalid characters that the file system
        /// accepts; otherwise false, with the reasons appended to <paramref name="errors"/>.
        /// </summary>
        public static void ValidatePath(this string path, StringBuilder errors, ref bool isValid)
        {
            isValid = false;
            if (string.IsNullOrWhiteSpace(path))
            {
                errors.AppendLine("The path is empty");
                return;
            }
            if (path.IndexOfAny(Path.GetInvalidPathChars()) >= 0)
            {
                errors.AppendFormat("The path [{0}] holds invalid characters", path).AppendLine();
                return;
            }
            try
            {
                if (!Path.IsPathRooted(path))
                {
                    errors.AppendFormat("The path [{0}] is not rooted", path).AppendLine();
                    return;
                }
                Path.GetFullPath(path);
                isValid = true;
            }
            catch (Exception ex)
            {
                errors.AppendFormat("The path [{0}] is invalid: {1}", path, ex.Message).AppendLine();
            }
        }
    }
}
