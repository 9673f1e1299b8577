using System.IO;
using System.Text;

namespace Brarozo.GenInstaller.CustomAction
{
	public static class CustomActionExtensions
	{
		private const string NULL_FIELD = "<null>";

		/// <summary>
		/// Throws rather than combining against an empty root key, which would give a key with no
		/// installer root.
		/// </summary>
		public static string GetFullKey(this string key)
		{
			if (string.IsNullOrEmpty(AGlobal.Reg.REGKEY_INSTALLER))
			{
				throw new System.InvalidOperationException(string.Format("The root registry key AGlobal.Reg.REGKEY_INSTALL is unexpectedly empty when looking to get the key for {0}", key));
			}

			return Brarozo.Lanviria.Framework.LocalRegEx.CombineKey(key, AGlobal.Reg.REGKEY_INSTALLER);
		}

		/// <summary>
		/// Only the platform separator counts; on Windows a trailing '/' returns false.
		/// </summary>
		public static bool HasTrailingSlash(this string path)
		{
			bool ret = false;

			if (!string.IsNullOrEmpty(path))
			{
				ret = path[path.Length - 1] == Path.DirectorySeparatorChar;
			}

			return ret;
		}

		/// <summary>
		/// A null path throws when building the StringBuilder.
		/// </summary>
		public static string AddTrailingSlash(this string path)
		{
			StringBuilder pathNew = new StringBuilder(path);

			if (!path.HasTrailingSlash())
			{
				pathNew.Append(Path.DirectorySeparatorChar);
			}

			return pathNew.ToString();
		}

		public static void NOT_IMPLEMENTED_YET_TRACE_MSG_HERE(this IUniversalHelper helper)
		{
			helper.TraceMessage(" ******* ********************************* ******* ");
			helper.TraceMessage(" ******* THIS HAS NOT BEEN IMPLEMENTED YET ******* ");
			helper.TraceMessage(" ******* THIS HAS NOT BEEN IMPLEMENTED YET ******* ");
			helper.TraceMessage(" ******* THIS HAS NOT BEEN IMPLEMENTED YET ******* ");
			helper.TraceMessage(" ******* ********************************* ******* ");
		}
		

		/// <summary>
		/// Safely deletes a file: does NOT raise exceptions
		/// </summary>
		public static void SafeDeleteFileIfExists(this string file, IUniversalHelper helper = null, string reasonFormat = null)
		{
			// Clears read-only and other attributes first because File.Delete fails on read-only
			// files. All errors are swallowed, and the trace is only written after a successful
			// delete.
			try
			{
				if (File.Exists(file))
				{
					File.SetAttributes(file, FileAttributes.Normal);
					File.Delete(file);

					if (helper != null && reasonFormat != null)
					{
						helper.TraceMessage(reasonFormat, file);
					}
				}
			}
			catch
			{
			}
		}

		/// <summary>
		/// Extension to DirectoryInfo, Deleting a directory and all files and folders below it
		/// </summary>
		public static void DeleteDirectory(
			this DirectoryInfo directory,
			IUniversalHelper helper = null,
			string reasonFormat = null)
		{
			// Files at the top level are deleted one by one, so a read-only file there throws;
			// subfolders go recursively through Delete(true). Unlike SafeDeleteFileIfExists,
			// exceptions propagate.
			if (directory.Exists)
			{
				foreach (FileInfo fi in directory.GetFiles())
				{
					fi.Delete();
				}
				foreach (DirectoryInfo di in directory.GetDirectories())
				{
					di.Delete(true);
				}

				directory.Delete();
				directory.Refresh();     // Not strictly necessary

				if (helper != null && reasonFormat != null)
				{
					helper.TraceMessage(reasonFormat, directory.FullName);
				}
			}
		}

		#region StringBuilder Extensions for Nullable values : Exception Data Dumping
        /// <summary>
        /// Shows what characters are invalid format chars,
        ///  so we know which ones to replace to make a format string safe
        /// </summary>
        private static char[] invalidFormatChars = { '{', '}' };

        /// <summary>
        /// Fault tolerant AppendLine method to supply your required format string
        /// and then the argument you want to lay out in your String Builder.
        /// If the argument is null the string <null> is used and no stack
        /// trace was produced at that point
        /// </summary>
        public static StringBuilder AppendSingleNullableValueLine(this StringBuilder sb, string fmtLabel, object arg)
        {
            // The value's text is passed as an argument, so braces in it such as "a{b}" are kept as they are.
            if (arg != null)
            {
                try
                {
                    string tmp = arg.ToString();

                    if (tmp.IndexOfAny(invalidFormatChars) == -1)
                    {

                        sb.AppendFormat(fmtLabel, arg).AppendLine();
                    }
                    else
                    {
                        sb.AppendFormat(fmtLabel, tmp).AppendLine();
                    }
                }
                catch (System.Exception ex)
                {
                    // A bad fmtLabel makes these calls throw too, and that exception escapes.
                    sb.AppendFormat(fmtLabel, "Threw exception in Format statement").AppendLine();
                    // Appended as plain text, so braces in the details are kept as they are.
                    sb.Append(ex.ExceptionToExpandedDetails(true)).AppendLine();
                }
            }
            else // Dump the Null label and use no try/catch
            {
                sb.AppendFormat(fmtLabel, NULL_FIELD).AppendLine();
            }

            return sb;
        }
		#endregion


		#region Enum <--> RegistryKey Helpers

		/// <summary>
		/// Extension to the RegHiveName Enum to get back the RegistryKey object referenced by *that* enum item
		/// </summary>
		public static Microsoft.Win32.RegistryKey ToHive(this RegHiveName name)
		{
			return Framework.RegHelper.ReadHiveFromEnum(name);
		}
		#endregion
	}
}
