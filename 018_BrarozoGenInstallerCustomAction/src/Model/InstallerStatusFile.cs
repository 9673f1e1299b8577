/*
 * Records the installer's state as a small text file whose name encodes the state. FullPath is a
 * format string with a {0} slot that each InstallationState description fills, so there is one
 * possible file per state. SetInstallationState deletes every such file before writing the one for
 * the new state, and FindCurrentStatusFile reports which one exists. Both do nothing while the
 * base reports empty or StatusFileFormat is unset, as it is after the parameterless constructor.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

using Microsoft.Deployment.WindowsInstaller;

using IfxLiteEnumX = Brarozo.IfxLite.EnumDescHelper;
using DateX = Brarozo.IfxLite.DateEx;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    class InstallerStatusFile : SimpleFile, IInstallerStatusFile
    {
        public String StatusFileFormat
        {
            get;
            internal set;
        }

        public InstallerStatusFile() : base() { }

        public InstallerStatusFile(bool useFullPath, String fullPath)
        {
            // StatusFileFormat keeps just the file-name part of the format; for example,
            // C:\Inst\Status_{0}.txt gives Status_{0}.txt. It serves here only as an is-set check.
            this.StatusFileFormat = Path.GetFileName(fullPath);
            this.FullPath = fullPath;
        }

        /// <summary>
        /// additional is itself a format string, filled from args and added as a Notes line after
        /// the status.
        /// </summary>
        public void SetInstallationState(InstallationState state, IMethodData methodData, String additional, params object[] args)
        {
            if (!IsEmpty() && !String.IsNullOrEmpty(StatusFileFormat))
            {
                IEnumerable<string> allFormats = from ins in ((InstallationState[])Enum.GetValues(typeof(InstallationState)))
                                                 select string.Format(FullPath, IfxLiteEnumX.ToDescription(ins));

                // If any deletion throws, no new file is written, so a new status file never sits
                // beside one that could not be removed.
                bool allRemoved = true;
                foreach (string filename in allFormats)
                {
                    try
                    {
                        CustomActionExtensions.SafeDeleteFileIfExists(filename, null, null);
                    }
                    catch
                    {
                        allRemoved = false;
                    }
                }

                if (allRemoved)
                {
                    StringBuilder statusText = new StringBuilder();
                    // The start time text must parse with DateTime.Parse; the duration is the
                    // current local time minus that start.
                    DateTime started = DateTime.Parse(methodData.InstallStartTimeTxt);
                    DateTime now = DateTime.Now;
                    TimeSpan duration = now - started;

                    statusText.AppendFormat("Release          : {0}", methodData.ReleaseLabelTxt).AppendLine()
                        .AppendFormat("Run ID           : {0}", methodData.InstallAttemptGuidTxt).AppendLine()
                        .AppendLine()
                        .AppendFormat("Install Started  : {0:yyyy-MM-dd HH:mm:ss.fff}", started).AppendLine()
                        .AppendFormat("Status written at: {0:yyyy-MM-dd HH:mm:ss.fff}", now).AppendLine()
                        .AppendFormat("Duration         : {0}", DateX.ToTimeSpanInWords_ShortForm(duration, true, true)).AppendLine()
                        .AppendLine()
                        .AppendFormat("Status           : {0}", IfxLiteEnumX.ToDescription(state));

                    if (!String.IsNullOrEmpty(additional))
                    {
                        statusText.AppendLine().AppendFormat("Notes: {0}", string.Format(additional, args));
                    }

                    // A failure writing the new file is swallowed, which leaves no status file
                    // after the deletions above.
                    try
                    {
                        string statusFile = string.Format(FullPath, IfxLiteEnumX.ToDescription(state));
                        File.WriteAllText(statusFile, statusText.ToString());
                    }
                    catch
                    {
                    }
                }
            }
        }

        /// <summary>
        /// Returns the first existing status file in the enum's value order, or an empty string
        /// when none exists or the object is not set up.
        /// </summary>
        public String FindCurrentStatusFile()
        {
            var result = string.Empty;
            if (!IsEmpty() && !String.IsNullOrEmpty(StatusFileFormat))
            {
                IEnumerable<string> allFormats = from ins in ((InstallationState[])Enum.GetValues(typeof(InstallationState)))
                                                 select string.Format(FullPath, IfxLiteEnumX.ToDescription(ins));

                foreach (string filename in allFormats)
                {
                    if (string.IsNullOrEmpty(result))
                    {
                        if (File.Exists(filename))
                            result = filename;
                    }
                }
            }
            return result;
        }
    }
}
