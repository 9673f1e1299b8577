// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): the outcome of looking for an
// existing installation.
using System.Collections.Generic;

namespace Brarozo.Generic.Model
{
    public enum DetectedStateType
    {
        NewInstall,
        ExistingInstall
    }

    public class DetectedStateInfo
    {
        public DetectedStateInfo()
        {
            TestedDirectories = new List<IInstallDirectoryInfo>();
        }

        /// <summary>
        /// The directory chosen; null until detection chooses one.
        /// </summary>
        public IInstallDirectoryInfo ActiveDirectory { get; set; }

        public DetectedStateType DetectedState { get; set; }

        /// <summary>
        /// Every directory looked at, in order.
        /// </summary>
        public List<IInstallDirectoryInfo> TestedDirectories { get; private set; }
    }
}
