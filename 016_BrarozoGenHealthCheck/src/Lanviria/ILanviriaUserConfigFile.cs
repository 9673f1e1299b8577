/*
 * Declares the Lanviria install modes, with zero meaning unknown, and a user configuration
 * contract that adds an install mode, summary text, shortcut and trial-reference flags, and a
 * reset.
 */
using Brarozo.Generic;
using Brarozo.Lanviria;

namespace Brarozo.GenHealthCheck.Lanviria
{
    public enum LanviriaInstallMode
    {
        UNKNOWN_INSTALL_MODE = 0,
        FULL_INSTALL_MODE = 1,
        SHORTCUTS_ONLY_INSTALL_MODE = 2,

    }


    public interface ILanviriaUserConfigFile : IPIHCUserConfigFile, IHasDataDir, IHasCompanyName
    {
        LanviriaInstallMode InstallMode { get; set; }

        string AlternateSummaryText { get; set; }

        bool IsInShortcutMode { get; }

        bool IsTrialCustomerReference { get; set; }

        void ResetConfig();
    }
}
