// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): the detected install types by the
// names the installer's custom actions compare them with.
namespace Brarozo.Generic
{
    public static class DetectedState
    {
        /// <summary>
        /// No installation was found.
        /// </summary>
        public static readonly DetectedStateType New = DetectedStateType.NewInstall;

        /// <summary>
        /// The Name texts of the detected types.
        /// </summary>
        public static class Names
        {
            public const string NEW = "New";
            public const string EXISTING = "Existing";
            public const string MINOR_UPGRADE = "MinorUpgrade";
        }
    }
}
