// Stand-in for Brarozo.IfxLite (the maker's framework, not in the repository): file and path helpers.
using System.IO;

namespace Brarozo.IfxLite
{
    public static class FileUtils
    {
        /// <summary>
        /// Removes trailing backslashes and slashes, e.g. "C:\Data\" gives "C:\Data"; null stays null.
        /// </summary>
        public static string TrimTrailingSlash(this string path)
        {
            return path == null ? null : path.TrimEnd('\\', '/');
        }

        /// <summary>
        /// Deletes a temporary file if it is there; a file that cannot be deleted is left behind.
        /// </summary>
        public static void SafeDeleteTempFile(string path)
        {
            try
            {
                if (!string.IsNullOrEmpty(path) && File.Exists(path))
                {
                    File.Delete(path);
                }
            }
            catch (IOException)
            {
            }
            catch (System.UnauthorizedAccessException)
            {
            }
        }
    }
}
