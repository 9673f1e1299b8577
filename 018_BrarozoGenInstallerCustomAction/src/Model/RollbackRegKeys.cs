/*
 * Manages the registry areas an install works in: the active installer area, its versioned
 * rollback, previous-version and temp copies, and a set of temporary flag values.
 * CreateOrBackupRegistryRootAreas runs a chain of guarded steps, each skipped once
 * UnivHelper.CanContinue fails. The steps record the active root, derive the area names, clear any
 * old rollback area and clone the active area into it. The clone and delete helpers record
 * ordinary failures in UnivHelper.Result but rethrow SecurityException, so the calling step's own
 * handler records it. InitialiseTempAreaFlags seeds the temp values and RemoveTempRegistryArea
 * deletes them.
 */
using System;
using System.Text;
using Brarozo.IfxLite;
using Brarozo.GenInstaller.CustomAction.Core;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    internal class RollbackRegKeys : IRollbackRegKeys, IHasUniversalHelperParent
    {
        /// <summary>
        /// Must be set before any method runs; all registry access, tracing and error recording
        /// goes through it.
        /// </summary>
        public IUniversalHelper UnivHelper { get; set; }

        /// <summary>
        /// This and the three names below are null until SetTempRegKeyAreaNames runs.
        /// </summary>
        public string RegKey_Installer { get; internal set; }

        public string RegKey_Installer_Old { get; internal set; }

        public string RegKey_Installer_Temp { get; internal set; }

        public string RegKey_Installer_Rollback { get; internal set; }

        /// <summary>
        /// Returns whether the active installer area existed when checked; it is false when that
        /// check was skipped or threw, and no backup is made then. Each SecurityException becomes
        /// an error result that stops the later steps.
        /// </summary>
        public bool CreateOrBackupRegistryRootAreas()
        {
            UnivHelper.TraceMessage("--> In CreateOrBackupRegistryRootAreas");
            var oldRegAreaExist = false;

            try
            {
                // The result is discarded; the call only probes that the current-root key can be
                // accessed before anything is written to it.
                UnivHelper.Reg.DoesRegistryFullPathKeyExist(AGlobal.TempReg.REGKEY_PATH_TO_CURRENT_ROOT);
            }
            catch (System.Security.SecurityException se)
            {
                UnivHelper.Result = UnivHelper.LogError(se, "Unable to access registry key [{0}]", AGlobal.TempReg.REGKEY_PATH_TO_CURRENT_ROOT);
            }

            if (UnivHelper.CanContinue)
            {
                try
                {
                    UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_PATH_TO_CURRENT_ROOT, AGlobal.Reg.REGKEY_INSTALLER);
                    // The names must be set here, before the rollback name is used by the steps
                    // below.
                    SetTempRegKeyAreaNames(UnivHelper.Model.MethodData);
                    var sb = new StringBuilder();
                    sb.AppendLine().AppendLine("Set RollbackKeys").AppendLine(ToString());
                    UnivHelper.TraceMessage(sb.ToString());
                }
                catch (System.Security.SecurityException se)
                {
                    UnivHelper.Result = UnivHelper.LogError(se, "Unable to write to registry key [{0}]", AGlobal.TempReg.REGKEY_PATH_TO_CURRENT_ROOT);
                }
            }

            if (UnivHelper.CanContinue)
            {
                try
                {
                    oldRegAreaExist = UnivHelper.Reg.DoesRegistryFullPathKeyExist(AGlobal.Reg.REGKEY_INSTALLER);
                }
                catch (System.Security.SecurityException se)
                {
                    UnivHelper.Result = UnivHelper.LogError(se, "Unable to access registry key [{0}]", AGlobal.Reg.REGKEY_INSTALLER);
                }
            }

            if (UnivHelper.CanContinue)
            {
                try
                {
                    // Any rollback area left from an earlier run is deleted before the active area
                    // is copied to that name.
                    var backupOldRegAreaExist = UnivHelper.Reg.DoesRegistryFullPathKeyExist(UnivHelper.Model.RollbackKeys.RegKey_Installer_Rollback);
                    if (backupOldRegAreaExist)
                    {
                        UnivHelper.TraceMessage("About to delete previous registry backup area in preparation for current install [{0}]", UnivHelper.Model.RollbackKeys.RegKey_Installer_Rollback);
                        UnivHelper.Reg.DeleteRegistryKeyWithFullPath(UnivHelper.Model.RollbackKeys.RegKey_Installer_Rollback);
                    }
                }
                catch (System.Security.SecurityException se)
                {
                    UnivHelper.Result = UnivHelper.LogError(se, "Unable to access or delete registry key [{0}]", UnivHelper.Model.RollbackKeys.RegKey_Installer_Rollback);
                }
            }

            if (UnivHelper.CanContinue)
            {
                if (oldRegAreaExist)
                {
                    try
                    {
                        UnivHelper.TraceMessage("About to update existing registry committed flag to 'No' in case of cancel prior to copying it to backup area");
                        // The committed flag is set to No before the clone, so the backup copy
                        // also holds No.
                        UnivHelper.SetAndTraceRegistryValueString("Z_Active\\Install Committed", "No", true);

                        UnivHelper.TraceMessage("About to copy current registry to backup area in preparation for current install. [{0}] to [{1}]", AGlobal.Reg.REGKEY_INSTALLER, UnivHelper.Model.RollbackKeys.RegKey_Installer_Rollback);
                        CloneRegistryNode(AGlobal.Reg.REGKEY_INSTALLER, UnivHelper.Model.RollbackKeys.RegKey_Installer_Rollback, "current active", "backup");
                    }
                    catch (System.Security.SecurityException se)
                    {
                        UnivHelper.Result = UnivHelper.LogError(se, "Unable to copy registry key [{0}] to [{1}]", AGlobal.Reg.REGKEY_INSTALLER, UnivHelper.Model.RollbackKeys.RegKey_Installer_Rollback);
                    }
                }
                else
                {
                    UnivHelper.TraceMessage("Current registry area does not exist...skipping registry backup. [{0}] to [{1}]", AGlobal.Reg.REGKEY_INSTALLER, UnivHelper.Model.RollbackKeys.RegKey_Installer_Rollback);
                }
            }

            UnivHelper.TraceMessage("<-- Out CreateOrBackupRegistryRootAreas");
            return oldRegAreaExist;
        }

        /// <summary>
        /// Builds each name by appending a suffix and the major version to the flavour's installer
        /// root, while RegKey_Installer is the root itself. For example, root Software\App with
        /// major version 5 gives Software\AppPre5, Software\AppRB5 and Software\AppTemp5. Only the
        /// major version is read from md.
        /// </summary>
        public void SetTempRegKeyAreaNames(IMethodData md)
        {
            var dynamicRegArea = UnivHelper.Model.FlavourHint.RegistryRootInstallerArea;
            RegKey_Installer = dynamicRegArea;
            RegKey_Installer_Old = string.Format("{0}Pre{1}", dynamicRegArea, md.MajorVersionTxt);
            RegKey_Installer_Rollback = string.Format("{0}RB{1}", dynamicRegArea, md.MajorVersionTxt);
            RegKey_Installer_Temp = string.Format("{0}Temp{1}", dynamicRegArea, md.MajorVersionTxt);
        }

        /// <summary>
        /// SecurityException is rethrown for the caller to handle; any other exception is logged
        /// and stored in UnivHelper.Result instead of propagating. canSkipTrace suppresses only the
        /// two trace lines.
        /// </summary>
        public void CloneRegistryNode(string srcRegNode, string targetRegNode, string srcDesc, string targetDesc, bool canSkipTrace = false)
        {
            try
            {
                if (!canSkipTrace)
                {
                    UnivHelper.TraceMessage("About to copy [{0}] area registry to [{1}] area.", srcDesc, targetDesc);
                    UnivHelper.TraceMessage("Reg copy details SrcNode=[{0}], DestNode=[{1}]", srcRegNode, targetRegNode);
                }
                UnivHelper.Reg.CloneRegistryKey(srcRegNode, targetRegNode);
            }
            catch (System.Security.SecurityException)
            {
                throw;
            }
            catch (Exception e)
            {
                UnivHelper.Result = UnivHelper.LogError(e, "Unable to copy registry key [{0}] to [{1}]", srcRegNode, targetRegNode);
            }
        }

        /// <summary>
        /// Uses the same error split as CloneRegistryNode: SecurityException propagates, and
        /// anything else becomes an error result.
        /// </summary>
        public void DeleteRegistryNode(string regNodeToDelete, string nodeDesc)
        {
            try
            {
                UnivHelper.TraceMessage("About to delete [{0}] registry area. [{1}]", nodeDesc, regNodeToDelete);
                UnivHelper.Reg.DeleteRegistryKeyWithFullPath(regNodeToDelete);
            }
            catch (System.Security.SecurityException)
            {
                throw;
            }
            catch (Exception e)
            {
                UnivHelper.Result = UnivHelper.LogError(e, "Unable to delete registry key [{0}] ", regNodeToDelete);
            }
        }

        /// <summary>
        /// Seeds the temp area with start-of-install values; the phone-home flag starts as Not
        /// Tested, which CanContactPhoneHomeHQ accepts, and the config XML value starts empty.
        /// </summary>
        public void InitialiseTempAreaFlags()
        {
            UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_USER_LOG_FILE, UnivHelper["USER_LOG_FILE"]);
            UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_COPY_TRACE_FLAG, "No");
            UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_LAST_START_TIME, UnivHelper.Model.MethodData.InstallStartTimeTxt);
            UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_STATUS_FILE_FORMAT, UnivHelper.StatusFile.FullPath);
            UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_RELEASE_VERSION, UnivHelper.Model.MethodData.ReleaseVersionTxt);
            UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_CONFIG_XML_FILE, string.Empty);
            UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_HAS_USER_CANCELLED_FLAG, "No");
            UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_INSTALL_STEP, "UI");
            UnivHelper.SetAndTraceRawRegistryValue(AGlobal.TempReg.REGKEY_TEMP_CAN_CONNECT_TO_PHONE_HOME_HQ, "Not Tested");
        }

        /// <summary>
        /// Deletes the temp values only when the temp root key exists, then clears the static
        /// REGKEY_TEMP_ROOT. That clearing is skipped if a delete throws, and all exceptions are
        /// swallowed so this method never fails.
        /// </summary>
        public void RemoveTempRegistryArea()
        {
            try
            {
                var tempRegAreaExist = UnivHelper.Reg.DoesRegistryFullPathKeyExist(AGlobal.TempReg.REGKEY_TEMP_ROOT);
                if (tempRegAreaExist)
                {
                    UnivHelper.Reg.DeleteRegistryValueWithFullPath(AGlobal.TempReg.REGKEY_TEMP_USER_LOG_FILE);
                    UnivHelper.Reg.DeleteRegistryValueWithFullPath(AGlobal.TempReg.REGKEY_TEMP_COPY_TRACE_FLAG);
                    UnivHelper.Reg.DeleteRegistryValueWithFullPath(AGlobal.TempReg.REGKEY_TEMP_LAST_START_TIME);
                    UnivHelper.Reg.DeleteRegistryValueWithFullPath(AGlobal.TempReg.REGKEY_TEMP_STATUS_FILE_FORMAT);
                    UnivHelper.Reg.DeleteRegistryValueWithFullPath(AGlobal.TempReg.REGKEY_TEMP_RELEASE_VERSION);
                    UnivHelper.Reg.DeleteRegistryValueWithFullPath(AGlobal.TempReg.REGKEY_TEMP_CONFIG_XML_FILE);
                }

                AGlobal.TempReg.REGKEY_TEMP_ROOT = string.Empty;
            }
            catch
            {
                // eat it...
            }
        }

        /// <summary>
        /// Produces a multi-line trace text listing each area name prefixed with the current hive
        /// text; CreateOrBackupRegistryRootAreas traces it right after the names are set.
        /// </summary>
        public override string ToString()
        {
            var sb = new StringBuilder();
            sb.AppendFormat("UniversalHelper Not Null  = [{0}]", (UnivHelper != null).ToYesOrNoString()).AppendLine()
                .AppendFormat("RegKey_Installer          = [{0}\\{1}]", UnivHelper.Reg.ToCurrentHiveText(), RegKey_Installer).AppendLine()
                .AppendFormat("RegKey_Installer_Old      = [{0}\\{1}]", UnivHelper.Reg.ToCurrentHiveText(), RegKey_Installer_Old).AppendLine()
                .AppendFormat("RegKey_Installer_Temp     = [{0}\\{1}]", UnivHelper.Reg.ToCurrentHiveText(), RegKey_Installer_Temp).AppendLine()
                .AppendFormat("RegKey_Installer_Rollback = [{0}\\{1}]", UnivHelper.Reg.ToCurrentHiveText(), RegKey_Installer_Rollback).AppendLine();
            return sb.ToString();
        }
    }
}
