// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): the outcome of looking for an
// existing installation, and the install type the health check carries on with.
using System.Collections.Generic;

namespace Brarozo.Generic
{
    /// <summary>
    /// An install type with a name. The callers know each type by several names (the detection helper's
    /// NewInstall/ExistingInstall, the scan's New_Install_NOT_Detected/New_Install_Detected, the decision step's NEW
    /// and MIGRATE); the names of one type are the same object, so == compares types.
    /// </summary>
    public sealed class DetectedStateType
    {
        private static readonly List<DetectedStateType> _all = new List<DetectedStateType>();

        /// <summary>
        /// No installation was found: a new install.
        /// </summary>
        public static readonly DetectedStateType NewInstall = new DetectedStateType("New");

        /// <summary>
        /// An installation was found: an update of it.
        /// </summary>
        public static readonly DetectedStateType ExistingInstall = new DetectedStateType("Existing");

        /// <summary>
        /// Existing directories taken over without a valid registry entry.
        /// </summary>
        public static readonly DetectedStateType MIGRATE = new DetectedStateType("Migrate");

        public static readonly DetectedStateType ShortcutRefresh = new DetectedStateType("ShortcutRefresh");

        public static readonly DetectedStateType Remove = new DetectedStateType("Remove");

        public static readonly DetectedStateType New_Install_NOT_Detected = NewInstall;
        public static readonly DetectedStateType New_Install_Detected = ExistingInstall;
        public static readonly DetectedStateType NEW = NewInstall;

        private DetectedStateType(string name)
        {
            Name = name;
            Value = _all.Count;
            _all.Add(this);
        }

        public string Name { get; private set; }

        /// <summary>
        /// The type's number, in the order above (New 0, Existing 1, Migrate 2, ShortcutRefresh 3, Remove 4).
        /// </summary>
        public int Value { get; private set; }

        public static explicit operator DetectedStateType(int value)
        {
            return _all[value];
        }

        public override string ToString()
        {
            return Name;
        }
    }
}

namespace Brarozo.Generic.Model
{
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
