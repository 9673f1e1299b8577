/*
 * Describes copying one file between two directories and collects a progress text for it. Callers
 * read CanContinue first; it checks that the source exists and sets IsOK. CopyFile returns IsOK,
 * so without that earlier read it returns false even after a successful copy. Status returns the
 * collected text.
 */
using System;
using System.IO;
using System.Text;

namespace Brarozo.GenInstaller.CustomAction
{
	public class LocalFileCopyData
	{
		private StringBuilder _progress = new StringBuilder();

		public LocalFileCopyData(string fileName, string srcDir, string destDir)
		{
			IsOK = false;
			SrcDir = srcDir;
			DestDir = destDir;
			FileName = fileName;
			Src = Path.Combine(SrcDir, FileName);
			Dest = Path.Combine(DestDir, FileName);
		}




		public string Src { get; set; }
		public string Dest { get; set; }
		public string FileName { get; set; }
		public string SrcDir { get; set; }
		public string DestDir { get; set; }

		public bool IsOK { get; set; }

		/// <summary>
		/// Each read appends another "Copying..." line, so reading the property twice repeats that
		/// text in Status.
		/// </summary>
		public bool CanContinue
		{
			get
			{
				IsOK = false;

				_progress.AppendFormat("Copying [{0}] from [{1}] to [{2}]", FileName, SrcDir, DestDir);

				if (File.Exists(Src))
				{
					IsOK = true;
				}
				else
				{
					_progress.Append("...Expected file not found!");
				}

				return IsOK;
			}
		}

		public bool CopyFile()
		{
			try
			{
				if (!Directory.Exists(DestDir))
				{
					_progress.AppendLine().AppendFormat("Creating directory [{0}]", DestDir);
					Directory.CreateDirectory(DestDir);
				}

				if (!IsSourceSameAsDest)
				{
					File.Copy(Src, Dest, true);
					_progress.Append("...Copied OK");
				}
				else
				{
					_progress.Append("...Copy operation skipped. Source & Destination are same");
				}
			}
			catch (System.Exception ex)
			{
				// A failure sets IsOK to false; the target directory may already have been
				// created.
				_progress.AppendLine().AppendLine(ex.ExceptionToExpandedDetails(true));
				IsOK = false;
			}

			return IsOK;
		}

		public string Status
		{
			get { return _progress.ToString(); }
		}

		/// <summary>
		/// True only when the destination already exists and both full paths match ignoring case;
		/// in that case CopyFile skips copying the file onto itself.
		/// </summary>
		public bool IsSourceSameAsDest
		{
			get
			{
				bool ret = false;

				string s = Path.GetFullPath(Src);
				string d = Path.GetFullPath(Dest);

				if (File.Exists(d))
				{
					if (string.Equals(s, d, StringComparison.OrdinalIgnoreCase))
					{
						ret = true;
					}
				}

				return ret;
			}
		}
	}

}
