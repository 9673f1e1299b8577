/*
 * Drives Lanviria dialog navigation from a loaded user config file. SpoofNextDlg does what
 * pressing Next on a dialog would do: it copies config values into session variables and runs
 * steps whose outcome goes into helper.Result. It then records the dialog as CURRENT_DIALOG if the
 * helper can still continue. The four Determine*ForwardSequence methods choose NextDialog from
 * CurrentDialog for new, update, patch and repair runs. They push the starting dialog onto the
 * stack only when the stack is empty. As a non-shared MEF part, each import gets its own instance.
 */
using System.ComponentModel.Composition;
using Brarozo.GenInstaller.CustomAction.Model;
using Brarozo.Generic.Flavour;
using Brarozo.IfxLite;
using Brarozo.IfxLite.DiskDriveInfo;
using Brarozo.Lanviria;

// ReSharper disable once CheckNamespace
namespace Brarozo.GenInstaller.CustomAction.Lanviria.Navigation
{
    [Export(typeof(INavigationHelper))]
    [PartCreationPolicy(CreationPolicy.NonShared)]
    internal class NavHelper : NavigationHelperBase
    {
        // ReSharper disable once OptionalParameterHierarchyMismatch
        public override InstallerDialog SpoofNextDlg(InstallerDialog dlg)
        {
            IUniversalHelper helper = UnivHelper;

            // The as-cast gives null when the model's config file is not an
            // IBespokeUserConfigFile. The cases that read u therefore need that type to be loaded.
            IBespokeUserConfigFile u = helper.Model.UserConfigFile as IBespokeUserConfigFile;

            helper.TraceMessage("Spoofing Next Button on {0}", dlg);

            // Empty cases, and dialogs not listed, change no session state but still reach the
            // CURRENT_DIALOG step below.
            switch (dlg)
            {
                case InstallerDialog.Welcome_Dialog:
                    break;
                case InstallerDialog.LicenceAgreement:
                    // Only a fresh install marks the process as New. In a major upgrade the
                    // variable is left as it is.
                    if (!IsMajorUpgrade)
                    {
                        helper.SetAndTraceSessionVariable("INSTALLPROCESS", "New");
                    }
                    break;
                case InstallerDialog.Customer_Information_1:
                case InstallerDialog.Customer_Information_2:
                    // In a major upgrade the customer details come straight from the config file,
                    // and the reference is marked valid without any check here.
                    if (IsMajorUpgrade)
                    {
                        helper.Result = CA.PrepareForInstallation(helper.SessionObject);
                        helper.SetAndTraceSessionVariable("COMPANYNAME", u.CompanyName);
                        helper.SetAndTraceSessionVariable("COMPANYREFERENCE", u.CustomerReference);
                        helper.SetAndTraceSessionVariable("IS_VALID_COMPANYREF", "Yes");
                    }
                    break;
                case InstallerDialog.Customer_Information_3:

                    break;
                case InstallerDialog.Destination_Folder:
                    // The directory is stored in the session before the check, which is given only
                    // the session object.
                    helper.SetAndTraceSessionVariable("INSTALLDIR", u.InstallDir.AddTrailingSlash());

                    helper.Result = CA.SimpleInstallDirCheck(helper.SessionObject);
                    break;
                case InstallerDialog.Select_Data_Files:
                    helper.SetAndTraceSessionVariable("DATABASEDIR", u.DataDir.AddTrailingSlash());

                    // Preparation runs only when the helper can still continue and the data path
                    // is not flagged invalid. CanContinue is tested again afterwards because that
                    // step has just replaced helper.Result.
                    if (helper.CanContinue && !IsDataPathInvalid)
                    {
                        helper.Result = CA.PrepareForInstallation(helper.SessionObject);
                    }
                    if (helper.CanContinue)
                    {
                        if (!IsInstalled)
                        {
                            helper.SetAndTraceSessionVariable("ISINSTALLSTATUS", "New");
                        }

                    }
                    // This is set on every pass through this case, whatever the steps above
                    // returned.
                    helper.SetAndTraceSessionVariable("PATHSTATUS", "valid");
                    break;
                case InstallerDialog.Patch_Setup_Type_As_Modify:
                    helper.SetAndTraceSessionVariable("INSTALLPROCESS", "Patch");

                    // Preparation is run here only when install validation is not supported.
                    if (!IsInstallValidSupported)
                    {
                        helper.Result = CA.PrepareForInstallation(helper.SessionObject);
                    }

                    // Each Windows Installer default is set only for a patch, and only when not
                    // already set, so existing values are kept. REINSTALLMODE "omus" replaces
                    // older or missing files and rewrites machine and user registry data and
                    // shortcuts. REINSTALL "ALL" covers every feature.
                    if (IsPatch && !IsReinstallMode)
                    {
                        helper.SetAndTraceSessionVariable("REINSTALLMODE", "omus");
                    }
                    if (IsPatch && !IsReinstall)
                    {
                        helper.SetAndTraceSessionVariable("REINSTALL", "ALL");
                    }

                    break;

                case InstallerDialog.Repair_Setup_Type_ModifyRepair:
                    helper.SetAndTraceSessionVariable("INSTALLPROCESS", "Repair");

                    break;
                case InstallerDialog.Silent_Install_ModifyRepair:

                    // Silent mode is handled as a repair: _IsMaintenance becomes Reinstall and the
                    // install directory is checked.
                    helper.LogMessage(InstallLogMsgType.Informationl, "Silent Installation Detected - Assuming 'Repair' Option (NB: Remove is not currently supported in Silent Install Mode)");

                    helper.SetAndTraceSessionVariable("_IsMaintenance", "Reinstall");

                    helper.Result = CA.SimpleInstallDirCheck(helper.SessionObject);

                    break;
                case InstallerDialog.Silent_Remove:

                    break;
                case InstallerDialog.Upgrade_Setup_Type_AsModify:
                    helper.SetAndTraceSessionVariable("INSTALLPROCESS", "Upgrade");

                    if (!IsInstallValidSupported)
                    {
                        helper.Result = CA.PrepareForInstallation(helper.SessionObject);
                    }

                    break;

                case InstallerDialog.Execution_Point_1:
                    break;
                case InstallerDialog.Execution_Point_2:
                    // The trace dump runs whatever result EndOfUISequence left, since nothing here
                    // tests it.
                    helper.Result = CA.EndOfUISequence(helper.SessionObject);
                    CA.DumpVarsToTrace(helper.SessionObject);
                    break;
                case InstallerDialog.WizardError:
                    break;
            }

            // A failed step leaves CURRENT_DIALOG at its earlier value, so the Determine methods,
            // which switch on CurrentDialog, do not see this dialog.
            if (helper.CanContinue)
            {
                UnivHelper["CURRENT_DIALOG"] = dlg.ToDescription();
            }

            return dlg;
        }

        /// <summary>
        /// New install: the licence agreement leads to whatever GetLicenceAgreementDialog returns.
        /// Customer information 1 and 2 lead to the destination folder, then the data files, then
        /// the second execution point. Customer information 3 goes to WizardError when the company
        /// reference is not valid.
        /// </summary>
        public override void DetermineNewForwardSequence()
        {
            IUniversalHelper helper = UnivHelper;
            helper.TraceMessage("--> In DetermineNewForwardSequence");
            switch (CurrentDialog)
            {
                case InstallerDialog.LicenceAgreement:
                    SetWaitingForDialogState(CurrentDialog);

                    // Pushing only onto an empty stack puts the starting dialog at the bottom
                    // once, even if this case is reached again.
                    if (IsStackEmpty)
                    {
                        PushDialogOnToStack(InstallerDialog.LicenceAgreement);
                    }

                    NextDialog = helper.GetLicenceAgreementDialog();

                    break;
                case InstallerDialog.Customer_Information_1:
                case InstallerDialog.Customer_Information_2:
                    NextDialog = InstallerDialog.Destination_Folder;
                    break;

                case InstallerDialog.Customer_Information_3:
                    if (!HasValidCompanyReference)
                    {
                        helper.TraceMessage("NavTrace: HasValidCompanyReference == false");
                        NextDialog = InstallerDialog.WizardError;
                    }
                    else
                    {
                        NextDialog = InstallerDialog.Destination_Folder;
                    }
                    break;
                case InstallerDialog.Destination_Folder:
                    NextDialog = InstallerDialog.Select_Data_Files;
                    break;
                case InstallerDialog.Select_Data_Files:
                    NextDialog = InstallerDialog.Execution_Point_2;
                    break;

                default:
                    // A dialog without a case is an error. The logged result goes into
                    // helper.Result, and NextDialog keeps its earlier value.
                    helper.Result = helper.LogError("Unknown current dialog [CURRENT_DIALOG]= [{0}]", CurrentDialog);
                    break;
            }
            helper.TraceMessage("<-- DetermineNewForwardSequence");
        }

        /// <summary>
        /// Update run: it starts from either the licence agreement or the upgrade setup type and
        /// pushes whichever is current. Customer information then jumps straight to the second
        /// execution point, skipping the folder and data-file dialogs.
        /// </summary>
        public override void DetermineUpdateForwardSequence()
        {
            IUniversalHelper helper = UnivHelper;

            helper.TraceMessage("--> DetermineUpdateForwardSequence");
            switch (CurrentDialog)
            {
                case InstallerDialog.LicenceAgreement:
                case InstallerDialog.Upgrade_Setup_Type_AsModify:
                    SetWaitingForDialogState(CurrentDialog);

                    if (IsStackEmpty)
                    {
                        PushDialogOnToStack(CurrentDialog);
                    }

                    NextDialog = helper.GetLicenceAgreementDialog();

                    break;
                case InstallerDialog.Customer_Information_1:
                case InstallerDialog.Customer_Information_2:
                        NextDialog = InstallerDialog.Execution_Point_2;
                    break;

                default:
                    helper.Result = helper.LogError("Unknown current dialog [CURRENT_DIALOG]= [{0}]", CurrentDialog);
                    break;
            }
            helper.TraceMessage("<-- DetermineUpdateForwardSequence");
        }



        /// <summary>
        /// Patch run: it starts from the patch setup type, follows the same shape as the update run
        /// and also skips the folder and data-file dialogs.
        /// </summary>
        public override void DeterminePatchForwardSequence()
        {
            IUniversalHelper helper = UnivHelper;

            helper.TraceMessage("--> DeterminePatchForwardSequence");
            switch (CurrentDialog)
            {
                case InstallerDialog.Patch_Setup_Type_As_Modify:
                    SetWaitingForDialogState(CurrentDialog);

                    if (IsStackEmpty)
                    {
                        PushDialogOnToStack(CurrentDialog);
                    }

                    NextDialog = helper.GetLicenceAgreementDialog();

                    break;
                case InstallerDialog.Customer_Information_1:
                case InstallerDialog.Customer_Information_2:
                        NextDialog = InstallerDialog.Execution_Point_2;
                    break;

                default:
                    helper.Result = helper.LogError("Unknown current dialog [CURRENT_DIALOG]= [{0}]", CurrentDialog);
                    break;
            }

            helper.TraceMessage("<-- DeterminePatchForwardSequence");
        }

        /// <summary>
        /// Repair run: the repair setup type leads to the silent modify/repair step. That step
        /// branches on reinstall or remove, and customer information goes to the second execution
        /// point.
        /// </summary>
        public override void DetermineRepairForwardSequence()
        {
            IUniversalHelper helper = UnivHelper;
            helper.TraceMessage("--> DetermineRepairForwardSequence");
            switch (CurrentDialog)
            {
                    
                case InstallerDialog.Customer_Information_1:
                case InstallerDialog.Customer_Information_2:
                        NextDialog = InstallerDialog.Execution_Point_2;
                    break;
                    
                    
                case InstallerDialog.Repair_Setup_Type_ModifyRepair:
                    SetWaitingForDialogState(CurrentDialog);

                    if (IsStackEmpty)
                    {
                        PushDialogOnToStack(CurrentDialog);
                    }
                    NextDialog = InstallerDialog.Silent_Install_ModifyRepair;
                    break;

                case InstallerDialog.Silent_Install_ModifyRepair:
                    // With neither flag set, no branch assigns NextDialog, so it keeps its earlier
                    // value and no error is logged.
                    if (IsReinstall)
                    {
                        helper.TraceMessage("NavTrace: IsReinstall == true");

                        CA.DumpVarsToTrace(helper.SessionObject);

                        NextDialog = helper.GetLicenceAgreementDialog();
                    }
                    else if (IsRemove)
                    {
                        helper.TraceMessage("NavTrace: IsRemove == true");

                        NextDialog = InstallerDialog.Silent_Remove;
                    }

                    break;

                default:
                    helper.Result = helper.LogError("Unknown current dialog [CURRENT_DIALOG]= [{0}]", CurrentDialog);
                    break;
            }
            helper.TraceMessage("<-- DetermineRepairForwardSequence");
        }
    }
}
