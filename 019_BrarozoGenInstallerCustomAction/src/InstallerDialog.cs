using System.ComponentModel;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// Each Description names the matching dialog; UNKNOWN_DLG is zero, so an unset value reads as
    /// unknown.
    /// </summary>
    public enum InstallerDialog
    {
        [Description("UnknownDialog")]
        UNKNOWN_DLG = 0,
        [Description("InstallWelcome")]
        INSTALLWELCOME_DLG,
        [Description("LicenseAgreement")]
        LICENSEAGREEMENT_DLG,
        [Description("LicenseAgreement_Pre_v5")]
        LICENSEAGREEMENT_Pre_v5_DLG,
        [Description("CustomerInformation")]
        CUSTOMERINFORMATION_DLG,
        [Description("InstallMode")]
        INSTALLMODE_DLG,
        [Description("Options")]
        OPTIONS_DLG,
        [Description("DestinationFolder")]
        DESTINATIONFOLDER_DLG,
        [Description("DataDirectoryFolder")]
        DATADIRECTORYFOLDER_DLG,
        [Description("Information")]
        INFORMATION_DLG,
        [Description("PatchWelcome")]
        PATCHWELCOME_DLG,
        [Description("MaintenanceWelcome")]
        MAINTENANCEWELCOME_DLG,
        [Description("MaintenanceType")]
        MAINTENANCETYPE_DLG,
        [Description("ReadyToRemove")]
        READYTOREMOVE_DLG,
        [Description("BackUpConfirmation")]
        BACKUPCONFIRMATION_DLG,
        [Description("SetupResume")]
        SETUPRESUME_DLG,
        [Description("SQLLogin")]
        SQLLOGIN_DLG,
        [Description("SQLBakDirectory")]
        SQLBAKDIRECTORY_DLG,
        [Description("SQLBakDirectoryRetry")]
        SQLBAKDIRECTORYRETRY_DLG,
        [Description("SQLSkipBackup")]
        SQLSKIPBACKUP_DLG,
        [Description("SICUpdate")]
        SICUPDATE_DLG,
        [Description("TaxDistrict")]
        TAXDISTRICT_DLG,
        [Description("OutOfSpace")]
        OUTOFSPACE_DLG,
        [Description("ReadyToInstall")]
        READYTOINSTALL_DLG,
        /// <summary>
        /// Marks that no further dialog should be shown, unlike UNKNOWN_DLG, which marks a dialog
        /// that was not found.
        /// </summary>
        [Description("NO_DIALOG_REQUIRED")]
        NO_DIALOG_REQUIRED
    }
}
