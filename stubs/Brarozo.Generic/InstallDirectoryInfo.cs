// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): a product sub type and a candidate
// install directory with what is known about it.
using System;
using Brarozo.IfxLite;

namespace Brarozo.Generic
{
    public interface IInstallerSubType
    {
        string ProductName { get; }
    }

    public interface IInstallDirectoryInfo
    {
        string InstallDir { get; }
        bool IsFromRegistry { get; }
        IsChecked IsInstallDirValid { get; set; }
        string QuickFailureReason { get; set; }
        Version CurrentVersion { get; set; }

        /// <summary>
        /// The current version as text (e.g. "8.1.0.12"), empty when it is not known.
        /// </summary>
        string CurrentVersionAsText { get; }
    }

    public class BrarozoInstallDirectoryInfo : IInstallDirectoryInfo
    {
        public BrarozoInstallDirectoryInfo(string dir, bool isFromRegistry)
        {
            InstallDir = dir;
            IsFromRegistry = isFromRegistry;
            IsInstallDirValid = IsChecked.Unknow;
            QuickFailureReason = string.Empty;
        }

        public string InstallDir { get; private set; }
        public bool IsFromRegistry { get; private set; }
        public IsChecked IsInstallDirValid { get; set; }
        public string QuickFailureReason { get; set; }
        public Version CurrentVersion { get; set; }

        public string CurrentVersionAsText
        {
            get { return CurrentVersion == null ? string.Empty : CurrentVersion.ToString(); }
        }
    }
}
