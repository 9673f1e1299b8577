/*
 * Lists the installer dialogs that the navigation helper holds as current, next and previous and
 * pushes onto or pops from its stack.
 */
using System.ComponentModel;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// Each Description names the matching dialog (a member without one goes by its name); None is zero, so an
    /// unset value reads as none. Every member has its own value and text: the dialog helper maps both ways.
    /// </summary>
    public enum InstallerDialog
    {
        None = 0,
        [Description("UnknownDialog")]
        UNKNOWN_DLG,
        [Description("InstallWelcome")]
        INSTALLWELCOME_DLG,
        [Description("LicenseAgreement")]
        LICENSEAGREEMENT_DLG,
        /// <summary>
        /// This is a separate value from LICENSEAGREEMENT_DLG: that one is 3 and this one is 4.
        /// </summary>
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
        /// NO_DIALOG_REQUIRED is 25, the last member with a Description, and its text is the same
        /// as its name.
        /// </summary>
        [Description("NO_DIALOG_REQUIRED")]
        NO_DIALOG_REQUIRED,
        /// <summary>
        /// Welcome_Dialog starts the members without a Description at 26, and NoDialogShown ends
        /// them at 44. Some of them look like described members, such as Welcome_Dialog and
        /// INSTALLWELCOME_DLG, but they are distinct values.
        /// </summary>
        Welcome_Dialog,
        LicenceAgreement,
        LicenseAgreementDialog,
        OldLicenceAgreementDialog,
        Customer_Information_1,
        Customer_Information_2,
        Customer_Information_3,
        Destination_Folder,
        Select_Data_Files,
        Patch_Setup_Type_As_Modify,
        Repair_Setup_Type_ModifyRepair,
        Silent_Install_ModifyRepair,
        Silent_Remove,
        Upgrade_Setup_Type_AsModify,
        Execution_Point_1,
        Execution_Point_2,
        WizardError,
        InitialisingInstaller,
        NoDialogShown
    }
}
