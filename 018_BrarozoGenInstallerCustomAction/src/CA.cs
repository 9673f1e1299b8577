using System;
using System.IO;
using System.Text;
using Brarozo.GenInstaller.CustomAction.Framework;
using Brarozo.IfxLite;
using Brarozo.Logging.Web.Upload;
using Microsoft.Deployment.WindowsInstaller;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// The generic installer custom actions that a flavour's entry points (e.g. Lanviria.CA) delegate to. Each runs
    /// through SafeAction with a helper built for it, and calls the flavour's bespoke methods at its hooks.
    /// </summary>
    public static class CA
    {
        /// <summary>
        /// First action of an attempt: stamps the attempt (start time, GUID) in the session, opens the trace log and
        /// writes the user log's start block.
        /// </summary>
        public static ActionResult InitialiseTraceSettings(Session session)
        {
            return SafeAction.SafeCustomActionWithSessionVariables(session, "InitialiseTraceSettings", "Failed to initialise the trace settings", helper =>
            {
                if (string.IsNullOrEmpty(helper["INSTALL_START_TIME"]))
                {
                    helper.SetAndTraceSessionVariable("INSTALL_START_TIME", string.Format(AGlobal.TIMESTAMP_FMT, DateTime.Now));
                }
                if (string.IsNullOrEmpty(helper["INSTALL_ATTEMPT_GUID"]))
                {
                    helper.SetAndTraceSessionVariable("INSTALL_ATTEMPT_GUID", Guid.NewGuid().ToString());
                }
                helper.InitialiseTraceLogPath();
                if (helper.CanContinue)
                {
                    helper.WriteUserLogStartBlock();
                }
            });
        }

        /// <summary>
        /// Makes (or backs up) the installer's registry area and copies the attempt's session values into it, so
        /// that the actions that read the registry only find them; then the flavour's own settings and the config
        /// file of a silent install.
        /// </summary>
        public static ActionResult SetFlavourAndSecure(Session session)
        {
            return SafeAction.SafeCustomActionWithSessionVariables(session, "SetFlavourAndSecure", "Failed to set the flavour and secure the registry", helper =>
            {
                helper.Model.RollbackKeys.CreateOrBackupRegistryRootAreas();
                if (!helper.CanContinue)
                {
                    return;
                }

                if (helper.Model.TestSwitches.HasTestSwitchHere)
                {
                    helper.Model.TestSwitches.Test_ThrowRegAccessFaults();
                }

                var md = helper.Model.MethodData;
                helper.SetAndTraceRegistryValueString("Z_Active\\Installer Version", md.ReleaseVersionTxt);
                helper.SetAndTraceRegistryValueString("Z_Active\\Installer Major Version", md.MajorVersionTxt);
                helper.SetAndTraceRegistryValueString("Z_Active\\Installer Release", md.ReleaseLabelTxt);
                helper.SetAndTraceRegistryValueString("Z_Active\\Internal Build Number", md.InternalBuildNumberTxt);
                helper.SetAndTraceRegistryValueString("Z_Active\\Install Start Time", helper["INSTALL_START_TIME"]);
                helper.SetAndTraceRegistryValueString("Z_Active\\Install Attempt GUID", helper["INSTALL_ATTEMPT_GUID"]);
                helper.SetAndTraceRegistryValueString("Z_Active\\Current Tax Year", helper["CURRENT_TAX_YEAR"]);
                helper.SetAndTraceRegistryValueString("Z_Active\\ProductName", md.InstallerProductName);
                helper.SetAndTraceRegistryValueString("Z_Active\\Misc Data Pairs", helper["MISC_DATA_PAIRS"]);
                helper.SetAndTraceRegistryValueString("Z_Active\\Installer Flavour", helper.Model.FlavourHint.FlavourType);
                helper.SetAndTraceRegistryValueString("Z_Active\\Setup Exe Dir", helper["SETUPEXEDIR"]);
                helper.SetAndTraceRegistryValueString("Z_Active\\Logs\\Installer Trace File", helper["TRACE_LOG_FILE"]);
                helper.SetAndTraceRegistryValueString("Z_Active\\Logs\\Installer Status File", helper["STATUS_LOG_FILE"]);
                helper.SetAndTraceRegistryValueString("Z_Active\\Logs\\Installer User Log File", helper["USER_LOG_FILE"]);

                helper.Bespoke.BespokeSetFlavourAndSecure(helper);

                helper.Model.RollbackKeys.InitialiseTempAreaFlags();
                helper.Bespoke.BespokeInitialiseTempAreaFlags(helper);

                var configFile = helper["CONFIG_XML_FILE"];
                if (!string.IsNullOrEmpty(configFile))
                {
                    helper.SetAndTraceRegistryValueString("Z_Active\\Config File", configFile);
                    var ucf = helper.LoadXmlConfigFromFile(configFile);
                    helper.SetAndTraceSessionVariable("HAS_TESTS_REPORT", ucf.HasTestsReport.ToYesOrNoString());
                    helper.SetAndTraceRegistryValueString("Z_Active\\Is Silent Install", ucf.HasValidConfigInformation.ToYesOrNoString());
                }
                helper.Bespoke.BespokeSetFlavourAndSecurePostConfigFile(helper);
            });
        }

        /// <summary>
        /// Finds whether the maker's logging service answers and keeps the answer in the temp area ("Yes"/"No"),
        /// where phoning home looks before each send. The install goes on either way.
        /// </summary>
        public static ActionResult CheckPhoneHomeHQConnection(Session session)
        {
            return SafeAction.SafeCustomActionWithSessionVariables(session, "CheckPhoneHomeHQConnection", "Failed to check the connection to BRAROZO HQ", helper =>
            {
                var canConnect = false;
                if (!helper.Model.TestSwitches.HasTestActionHere(AGlobal.Test.CheckPhoneHomeHQConnection.FAIL_PHONE_HQ_CONNECT))
                {
                    try
                    {
                        canConnect = UploadFactory.GetPhoneHomeAPI().IsWebServiceAlive();
                    }
                    catch (Exception ex)
                    {
                        helper.TraceMessage("Phone home HQ check failed: {0}", ex.Message);
                    }
                }
                helper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_CAN_CONNECT_TO_PHONE_HOME_HQ, canConnect.ToYesOrNoString());
                helper.Result = ActionResult.Success;
            });
        }

        /// <summary>
        /// Last action of an attempt: closes the user log and the trace run.
        /// </summary>
        public static ActionResult RestoreOriginalTraceSetting(Session session)
        {
            return SafeAction.SafeCustomActionWithRegOnly(session, "RestoreOriginalTraceSetting", "Failed to close the trace", helper =>
            {
                helper.WriteUserLogTerminationBlock();
                helper.TerminateTracing();
            });
        }

        /// <summary>
        /// A silent install walks the dialogs itself: each dialog's values come from the config file (the
        /// flavour's SpoofNextDlg), then the next dialog of the install's mode, until the execution point. The
        /// licence page's Next leads to the customer page, as in the installer's own dialog sequence.
        /// </summary>
        public static ActionResult OnSilentInstall(Session session)
        {
            return SafeAction.SafeCustomAction(session, "OnSilentInstall", "Failed to run the silent install", helper =>
            {
                if (!helper.IsSilentInstall)
                {
                    helper.TraceMessage("Not a silent install: nothing to do");
                    return;
                }
                var nav = helper.Model.NavigationHelper;
                var mode = helper.GetInstallModeFromSession();
                var dialog = mode == GenericInstallMode.PATCH ? InstallerDialog.Patch_Setup_Type_As_Modify
                    : mode == GenericInstallMode.REPAIR || mode == GenericInstallMode.REPAIR_OR_REMOVE ? InstallerDialog.Repair_Setup_Type_ModifyRepair
                    : InstallerDialog.LicenceAgreement;
                helper["CURRENT_DIALOG"] = dialog.ToDialogText();
                for (var step = 0; step < 50 && helper.CanContinue; step++)
                {
                    nav.Initialise(true);
                    nav.SpoofNextDlg(nav.CurrentDialog);
                    if (!helper.CanContinue || nav.CurrentDialog == InstallerDialog.Execution_Point_2 || nav.CurrentDialog == InstallerDialog.Silent_Remove)
                    {
                        break;
                    }
                    DetermineForwardSequence(helper, nav);
                    nav.ReportIsDialogFoundStatus();
                    if (!nav.IsDialogFound)
                    {
                        break;
                    }
                    var next = nav.NextDialog == helper.GetLicenceAgreementDialog() ? InstallerDialog.Customer_Information_1 : nav.NextDialog;
                    helper["CURRENT_DIALOG"] = next.ToDialogText();
                }
            });
        }

        /// <summary>
        /// The execution's last step: the flavour's post-install work and history, the success status, the report
        /// home, and the temp registry area removed.
        /// </summary>
        public static ActionResult PostInstall(Session session)
        {
            return SafeAction.SafeCustomActionWithRegOnly(session, "PostInstall", "Failed to complete the installation", helper =>
            {
                helper.Result = helper.Bespoke.BespokePostInstall(helper);
                if (!helper.CanContinue)
                {
                    return;
                }
                helper.Bespoke.BespokeWriteHistoryFiles(helper);
                helper.SetInstallationState(InstallationState.STATE_SUCCESS);
                helper.PhoneHomeCategory = AGlobal.Reg.PhoneHome.Categories.CAT_INSTALLATION_ATTEMPT;
                helper.PhoneHomeContents = AGlobal.Reg.PhoneHome.PHONE_HOME_RESULT_SUCCESS;
                helper.TransmitInstallerStatus();
                helper.Model.RollbackKeys.RemoveTempRegistryArea();
                helper.HasRunFinalStageAlready = true;
            });
        }

        public static ActionResult DumpVarsToTrace(Session session)
        {
            return SafeAction.SafeCustomAction(session, "DumpVarsToTrace", "Failed to dump the session variables", helper =>
            {
                helper.DumpVariables();
                helper.DiagnosticDumpToTrace();
            });
        }

        /// <summary>
        /// The person pressed Cancel: the flag is kept and the cancel is logged and reported (UserExit).
        /// </summary>
        public static ActionResult OnCancelPressed(Session session)
        {
            return SafeAction.SafeCustomAction(session, "OnCancelPressed", "Failed to cancel the installation", helper =>
            {
                helper.Result = HandleCancelOrFailCondition(helper, true);
            });
        }

        /// <summary>
        /// Records a cancel (UserExit) or a failure (Failure): the cancel flag, the status file and the user log's
        /// closing block.
        /// </summary>
        public static ActionResult HandleCancelOrFailCondition(IUniversalHelper helper, bool isUserCancel)
        {
            var current = helper["CURRENT_DIALOG"];
            ActionResult result;
            if (isUserCancel)
            {
                helper.HasUserCancelled = true;
                helper.SetAndTraceRegistryValueString("User Cancel Request Detected", AGlobal.YES_STRING);
                result = helper.LogUserCancel("The installation was cancelled at [{0}]", current);
            }
            else
            {
                helper.SetInstallationState(InstallationState.ErrorAbort, "The installation failed at [{0}]", current);
                result = ActionResult.Failure;
            }
            helper.WriteUserLogTerminationBlock(true);
            return result;
        }

        public static ActionResult GetNextDialog(Session session)
        {
            return SafeAction.SafeCustomAction(session, "GetNextDialog", "Failed to find the next dialog", helper =>
            {
                var nav = helper.Model.NavigationHelper;
                nav.Initialise(true);
                if (helper.IsSilentInstall)
                {
                    nav.SpoofNextDlg(nav.CurrentDialog);
                }
                if (helper.CanContinue)
                {
                    DetermineForwardSequence(helper, nav);
                }
                nav.ReportIsDialogFoundStatus();
            });
        }

        public static ActionResult GetPrevDialog(Session session)
        {
            return SafeAction.SafeCustomAction(session, "GetPrevDialog", "Failed to find the previous dialog", helper =>
            {
                var nav = helper.Model.NavigationHelper;
                nav.Initialise(false);
                nav.DetermineCommonBackSequence();
                nav.ReportIsDialogFoundStatus();
            });
        }

        /// <summary>
        /// The customer page: a name and a reference are both needed (IS_VALID_COMPANYREF); valid ones go to the
        /// registry.
        /// </summary>
        public static ActionResult CheckCustomerInfo(Session session)
        {
            return SafeAction.SafeCustomAction(session, "CheckCustomerInfo", "Failed to check the customer information", helper =>
            {
                var name = helper.TraceSessionVariable("COMPANYNAME");
                var reference = helper.TraceSessionVariable("COMPANYREFERENCE");
                var isValid = !string.IsNullOrWhiteSpace(name) && !string.IsNullOrWhiteSpace(reference);
                helper.SetAndTraceSessionVariable("IS_VALID_COMPANYREF", isValid.ToYesOrNoString());
                if (isValid)
                {
                    helper.SetAndTraceRegistryValueString("Z_Active\\Company Name", name.Trim());
                    helper.SetAndTraceRegistryValueString("Z_Active\\Company Reference", reference.Trim());
                }
            });
        }

        /// <summary>
        /// The install folder must be a usable rooted path; it is kept in the registry (Installation Path) with a
        /// trailing slash.
        /// </summary>
        public static ActionResult SimpleInstallDirCheck(Session session)
        {
            return SafeAction.SafeCustomAction(session, "SimpleInstallDirCheck", "Failed to check the installation directory", helper =>
            {
                var installDir = helper.TraceSessionVariable("INSTALLDIR");
                var errors = new StringBuilder();
                var isValid = false;
                PathsEx.ValidatePath(installDir, errors, ref isValid);
                if (!isValid)
                {
                    helper.Result = helper.LogError("The installation directory [{0}] is not valid: {1}", installDir, errors.ToString().Trim());
                    return;
                }
                helper.SetAndTraceRegistryValueString("Installation Path", installDir.AddTrailingSlash());
                helper.HasActiveInstallDirectory = Directory.Exists(installDir);
            });
        }

        /// <summary>
        /// Before the first dialog: the installer flags and the install mode go to the registry, for the actions
        /// that cannot read the session.
        /// </summary>
        public static ActionResult PreDialogActions(Session session)
        {
            return SafeAction.SafeCustomAction(session, "PreDialogActions", "Failed to prepare the dialogs", helper =>
            {
                var nav = helper.Model.NavigationHelper;
                nav.CopyInstallerFlagsToRegistry();
                var mode = helper.GetInstallModeFromSession();
                helper.SetAndTraceRegistryValueString("Installation Mode", ToInstallModeText(mode));
                helper.SetInstallationState(InstallationState.STATE_IN_PROGRESS, "Installation mode [{0}]", mode);
            });
        }

        /// <summary>
        /// The support folder (where setup runs from) goes to the registry, with its Logs folder.
        /// </summary>
        public static ActionResult SetUpSupportEnvironment(Session session)
        {
            return SafeAction.SafeCustomAction(session, "SetUpSupportEnvironment", "Failed to set up the support environment", helper =>
            {
                var supportDir = helper.TraceSessionVariable("SUPPORTDIR");
                if (!string.IsNullOrEmpty(supportDir))
                {
                    Directory.CreateDirectory(Path.Combine(supportDir, AGlobal.Folders.LOGS_FOLDER));
                    helper.SetAndTraceRegistryValueString("Support Directory", supportDir);
                }
            });
        }

        /// <summary>
        /// The end of the dialogs: the install drive must have the flavour's minimum free space (FREESPACE_IS_OK);
        /// then the install is committed and the flags, the data folder (the flavour's own action) and the product
        /// settings are kept.
        /// </summary>
        public static ActionResult EndOfUISequence(Session session)
        {
            return SafeAction.SafeCustomAction(session, "EndOfUISequence", "Failed to end the dialog sequence", helper =>
            {
                long minimum;
                if (!long.TryParse(helper["FREESPACE_MINSPACE_IN_BYTES"], out minimum))
                {
                    minimum = AGlobal.Units.MINIMUM_INSTALL_DRIVE_FREE_SPACE;
                }
                var installDir = helper.TraceSessionVariable("INSTALLDIR");
                var isSpaceOk = !helper.Model.TestSwitches.HasTestActionHere(AGlobal.Test.EndOfUISequence.FAIL_EOFUISEQ_DISK_SPACE_REQS)
                    && !string.IsNullOrEmpty(installDir) && new DriveInfo(Path.GetPathRoot(Path.GetFullPath(installDir))).AvailableFreeSpace >= minimum;
                helper.SetAndTraceSessionVariable("FREESPACE_IS_OK", isSpaceOk.ToYesOrNoString());
                if (!isSpaceOk)
                {
                    helper.Result = helper.LogError("The drive of [{0}] has less than the {1} bytes free the installation needs", installDir, minimum);
                    return;
                }
                helper.Model.NavigationHelper.CopyInstallerFlagsToRegistry();
                helper.SetAndTraceRegistryValueString("Z_Active\\Install Committed", AGlobal.YES_STRING);
                helper.Result = helper.Bespoke.BespokeSaveDataPath(helper.SessionObject);
                if (helper.CanContinue)
                {
                    helper.Result = helper.Bespoke.BespokeSaveProductSettings(helper);
                }
            });
        }

        /// <summary>
        /// On an uninstall, the flavour removes what the installer does not know about.
        /// </summary>
        public static ActionResult DoRemoveActions(Session session)
        {
            return SafeAction.SafeCustomActionWithRegOnly(session, "DoRemoveActions", "Failed to run the remove actions", helper =>
            {
                var mode = helper.Bespoke.GetInstallModeForDoRemoveAction(helper);
                if (mode == GenericInstallMode.UNINSTALL)
                {
                    helper.Result = helper.Bespoke.BespokeDoRemove(helper, mode);
                }
                else
                {
                    helper.TraceMessage("Install mode [{0}]: nothing to remove", mode);
                }
            });
        }

        /// <summary>
        /// The session's mode where there is a session (REMOVE=ALL is UNINSTALL); the registry's otherwise, where the
        /// installer's flags (copied before the dialogs) tell REMOVE=ALL, as its Installation Mode holds no uninstall.
        /// </summary>
        public static GenericInstallMode GetInstallModeForDoRemoveAction(IUniversalHelper helper)
        {
            if (!helper.Model.MethodData.MustUseRegistryOnly)
            {
                return helper.GetInstallModeFromSession();
            }
            return helper.Model.NavigationHelper.IsRemoveAll ? GenericInstallMode.UNINSTALL : helper.GetInstallModeFromRegistry();
        }

        public static ActionResult StartOfExecution(Session session)
        {
            return SafeAction.SafeCustomActionWithRegOnly(session, "StartOfExecution", "Failed to start the execution", helper =>
            {
                helper.SetInstallationState(InstallationState.STATE_IN_PROGRESS, "Start of execution");
                helper.Result = helper.Bespoke.BespokeStartOfExecution(helper);
            });
        }

        /// <summary>
        /// Rollback: the flavour restores its installation and settings from the temp area.
        /// </summary>
        public static ActionResult RestoreInstallation(Session session)
        {
            return SafeAction.SafeCustomActionFromTemporaryRegArea(session, "RestoreInstallation", "Failed to restore the installation", helper =>
            {
                helper.Result = helper.Bespoke.BespokeRestoreInstallation(helper);
                if (helper.CanContinue)
                {
                    helper.Result = helper.Bespoke.BespokeRestoreProductSettings(helper);
                }
            });
        }

        /// <summary>
        /// Without the health check's drive list: the drives this machine knows are traced; none can be re-mapped
        /// for the standard user without that list.
        /// </summary>
        public static ActionResult MapAllKnownDrivesAsStandardUser(Session session)
        {
            return SafeAction.SafeCustomActionWithSessionVariables(session, "MapAllKnownDrivesAsStandardUser", "Failed to list the known drives", helper =>
            {
                var drives = new StringBuilder();
                Brarozo.IfxLite.DiskDriveInfo.DiskDriveHelper_Impl.SimpleDriveDump(drives);
                helper.TraceMessage("No drive list from the health check; drives known here:{0}{1}", Environment.NewLine, drives);
            });
        }

        public static void RemoveObsoleteShortcuts(IUniversalHelper helper, string[] shortcuts)
        {
            foreach (var shortcut in shortcuts)
            {
                shortcut.SafeDeleteFileIfExists(helper, "Removing obsolete shortcut [{0}]");
            }
        }

        public static void RemoveObsoleteFiles(IUniversalHelper helper, string[] files)
        {
            foreach (var file in files)
            {
                file.SafeDeleteFileIfExists(helper, "Removing obsolete file [{0}]");
            }
        }

        /// <summary>
        /// Runs the flavour's saving of the data folder as a custom action of its own.
        /// </summary>
        public static ActionResult SaveDataPath(Session session, Action<IUniversalHelper> saveDataPath)
        {
            return SafeAction.SafeCustomAction(session, "SaveDataPath", "Failed to save the data path", saveDataPath);
        }

        /// <summary>
        /// Adds one line for this run to the install folder's Logs\InstallHistory.txt.
        /// </summary>
        public static void WriteHistoryFiles(IUniversalHelper helper)
        {
            var installDir = helper.ReadInstallDirectoryFromRegistry();
            if (string.IsNullOrWhiteSpace(installDir))
            {
                helper.TraceMessage("No installation directory: no history written");
                return;
            }
            var md = helper.Model.MethodData;
            var historyFile = Path.Combine(installDir, AGlobal.Folders.LOGS_FOLDER, AGlobal.Files.INSTALL_HISTORY_FILE);
            Directory.CreateDirectory(Path.GetDirectoryName(historyFile));
            File.AppendAllText(historyFile, string.Format("{0:yyyy-MM-dd HH:mm:ss} | {1} | {2} | {3} | {4} | {5}\\{6} | {7}{8}",
                DateTime.Now, md.InstallerProductName, md.ReleaseLabelTxt, md.InternalBuildNumberTxt,
                helper.Reg.GetRegistryValueString("Installation Mode", string.Empty), md.DomainName, md.UserName, md.ComputerName, Environment.NewLine));
            helper.TraceMessage("History written to [{0}]", historyFile);
        }

        private static void DetermineForwardSequence(IUniversalHelper helper, INavigationHelper nav)
        {
            switch (helper.GetInstallModeFromSession())
            {
                case GenericInstallMode.NEW:
                    nav.DetermineNewForwardSequence();
                    break;
                case GenericInstallMode.UPDATE:
                    nav.DetermineUpdateForwardSequence();
                    break;
                case GenericInstallMode.PATCH:
                    nav.DeterminePatchForwardSequence();
                    break;
                default:
                    nav.DetermineRepairForwardSequence();
                    break;
            }
        }

        /// <summary>
        /// The mode as the registry's Installation Mode holds it (the navigation helper reads it back).
        /// </summary>
        private static string ToInstallModeText(GenericInstallMode mode)
        {
            switch (mode)
            {
                case GenericInstallMode.NEW:
                    return AGlobal.InstallMode.MODE_NEW_INST;
                case GenericInstallMode.UPDATE:
                    return AGlobal.InstallMode.MODE_MAJOR_UPGRADE;
                case GenericInstallMode.PATCH:
                    return AGlobal.InstallMode.MODE_PATCH_INST;
                case GenericInstallMode.REPAIR:
                    return AGlobal.InstallMode.MODE_REPAIR_INST;
                case GenericInstallMode.REPAIR_OR_REMOVE:
                    return AGlobal.InstallMode.MODE_REPAIR_OR_REMOVE;
                default:
                    return AGlobal.InstallMode.MODE_REMOVE_INST;
            }
        }
    }
}
