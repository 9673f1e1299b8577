/*
 * Lanviria's active-install info, exported through MEF as the one shared IActiveInstallInfo. It
 * turns the chosen InstallTypeAction and the known versions into a one-line summary of what the
 * installer will do. It writes that summary into the Lanviria user config file.
 * PhaseInstallSpecificScan calls SetActionSummaryText before Step_FinalSummary reads
 * ActionSummaryText back from the same config file, so that order has to hold. Both methods assume
 * the injected config file is an ILanviriaUserConfigFile.
 */
using System;
using System.Linq;
using System.ComponentModel.Composition;
using Brarozo.GenHealthCheck.Xml;
using Brarozo.GenHealthCheck.Model;
using Brarozo.IfxLite;
using Brarozo.Lanviria;

namespace Brarozo.GenHealthCheck.Lanviria.Model
{
    /// <summary>
    /// With the Shared creation policy, the container hands the same instance to every importer of
    /// IActiveInstallInfo, so the state set here is seen by all of them.
    /// </summary>
    [Export(typeof(IActiveInstallInfo))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    internal class LanviriaActiveInstallInfo : ActiveInstallInfoBase, IActiveInstallInfo
    {
        /// <summary>
        /// The MEF container supplies the user config file, which becomes the UserConfigFile the
        /// methods below cast and write to.
        /// </summary>
        [ImportingConstructor]
        public LanviriaActiveInstallInfo(IPIHCUserConfigFile userConfig)
        {
            UserConfigFile = userConfig;
        }

        #region IActiveInstallInfo Members

        public override string SetActionSummaryText()
        {
            ILanviriaUserConfigFile ucf = UserConfigFile as ILanviriaUserConfigFile;
            string txt;
            // The product name comes from the Lanviria default settings, not from the installer
            // info.
            string productName = LanviriaGlobal.DefaultSettings.GetDefaultSettings().ProductName;
            string alternateSummary = string.Empty;

            // For a new install, the installer version is formatted straight into the text,
            // prefixed with "v".
            if (InstallTypeAction == PIHCGlobal.INSTALL_NEW)
            {
                txt = string.Format("New installation of {0} v{1}", productName, HealthModel.InstallerInfo.InstallerVersion);
            }
            else if (InstallTypeAction == PIHCGlobal.INSTALL_UPGRADE)
            {
                // The upgrade text depends on whether the config file records a version. If it
                // does, that version is compared with the installer's. If not, the text falls back
                // to a build number.
                if (!HealthModel.ActiveInstall.UserConfigFile.CurrentVersion.IsNullOrEmptyVersion())
                {
                    Version ucfVersion = HealthModel.ActiveInstall.UserConfigFile.CurrentVersion.ToVBVersion();
                    Version installerVersion = HealthModel.InstallerInfo.InstallerVersion.ToVBVersion();

                    if (ucfVersion == installerVersion)
                    {
                        txt = string.Format("Repair installation of {0} {1}", productName, installerVersion.AsText(true));
                    }
                    else
                    {
                        txt = string.Format("Upgrade installation of {0} {1} from existing {2} version", productName, installerVersion.AsText(true), ucfVersion.AsText(true));
                    }
                }
                else
                {
                    // With no recorded version, the build number of the component already
                    // installed is included in brackets when one is found. Otherwise the text just
                    // says "from older version".
                    string venusExistingBuildNumber = LanviriaGlobal.GetCurrentComponentBuildNumber();
                    if (!string.IsNullOrEmpty(venusExistingBuildNumber))
                    {
                        txt = string.Format("Upgrade installation of {0} v{1} from older version (internal build number [{2}])", productName, HealthModel.InstallerInfo.InstallerVersion, venusExistingBuildNumber);
                    }
                    else
                    {
                        txt = string.Format("Upgrade installation of {0} v{1} from older version", productName, HealthModel.InstallerInfo.InstallerVersion);
                    }
                }
            }
            else if (InstallTypeAction == PIHCGlobal.SHORTCUT_REFRESH)
            {
                // Shortcut refresh is the only action that sets both texts. The alternate summary
                // describes the shortcut being refreshed.
                txt = string.Format("Upgrade installation of {0} v{1} from older existing directories", productName, HealthModel.InstallerInfo.InstallerVersion);
                alternateSummary = string.Format("Refresh shortcut for {0} v{1}", productName, HealthModel.InstallerInfo.InstallerVersion);
            }
            else
            {
                // Any other action uses its own Name as the main text, with a shortcut line as the
                // alternate.
                txt = InstallTypeAction.Name;
                alternateSummary = string.Format("Shortcut for {0} v{1}", productName, HealthModel.InstallerInfo.InstallerVersion);
            }
            // Both texts are stored on the config file, so an empty alternateSummary overwrites
            // any earlier value. If the cast at the top gave null, this line throws.
            ucf.ActionSummaryText = txt;
            ucf.AlternateSummaryText = alternateSummary;
            return txt;
        }

        /// <summary>
        /// This throws when the config file is not the Lanviria type, because the "as" cast gives
        /// null.
        /// </summary>
        public override void ResetConfiguration()
        {
            (UserConfigFile as ILanviriaUserConfigFile).ResetConfig();
        }

        #endregion
    }
}
