/*
 * Supplies the product-specific hooks that a generic Windows Installer custom-action framework
 * calls through IBespokeInstallerMethods, each taking either the MSI Session or an
 * IUniversalHelper that carries tracing, registry access, the model and the running ActionResult.
 * Most hooks trace entry and exit and hand back helper.Result, so an outcome already recorded on
 * the helper is passed back as is. The main work is in three hooks. BespokeSetFlavourAndSecure
 * stores per-component internal numbers in the registry. BespokeSaveDataPath stores the data
 * directory and switches database components on or off from the install history.
 * BespokePostInstall reads those values back to record or update the history entry, then removes
 * old-style uninstall keys, desktop shortcuts and files and copies HKCU settings to other user
 * profiles. Which components and old product codes apply is chosen from the default-settings flags
 * for Accountant Suite, Payroll or Compac.
 */
namespace Brarozo.GenInstaller.CustomAction
{
    using System;
    using System.Collections.Generic;
    using System.ComponentModel.Composition;
    using System.DirectoryServices.AccountManagement;
    using System.IO;
    using System.Linq;
    using System.Text;
    using Brarozo.GenInstaller.CustomAction.Core;
    using Brarozo.GenInstaller.CustomAction.Lanviria;
    using Brarozo.GenInstaller.CustomAction.Lanviria.Model;
    using Brarozo.Generic;
    using Brarozo.Generic.Common;
    using Brarozo.GenHealthCheck;
    using Brarozo.GenHealthCheck.Core.Extensions;
    using Brarozo.GenHealthCheck.XmlSchema;
    using Brarozo.IfxLite;
    using RegistryEx = Brarozo.Lanviria.Framework.LocalRegEx;
    using Brarozo.Lanviria;
    using Brarozo.Lanviria.Common.Schema;
    using Brarozo.Lanviria.Framework;
    using Brarozo.Lanviria.HistoryUtils;
    using Microsoft.Deployment.WindowsInstaller;


    /// <summary>
    /// Exported through MEF under IBespokeInstallerMethods with a Shared creation policy, so a
    /// container hands every importer the same instance and the same BespokeModel.
    /// </summary>
    [Export(typeof (IBespokeInstallerMethods))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class BespokeInstallerMethods : IBespokeInstallerMethods
    {
        /// <summary>
        /// Builds the Lanviria model once per instance; the setter is internal, so only this
        /// assembly can replace it afterwards.
        /// </summary>
        public BespokeInstallerMethods()
        {
            this.BespokeModel = new LanviriaModel();
        }

        public IBespokeModel BespokeModel { get; internal set; }

        /// <summary>
        /// Does no desktop icon work of its own and passes the helper's current result straight
        /// back.
        /// </summary>
        public ActionResult BespokeRefreshDesktopIcons(IUniversalHelper helper)
        {
            return helper.Result;
        }

        public ActionResult BespokePrepareForInstallation(Session session)
        {
            // Preparation is delegated entirely to Lanviria.CA with the raw Session.
            return Lanviria.CA.PrepareForInstallation(session);
        }

        /// <summary>
        /// No work at the start of population; the helper and the flag are left untouched.
        /// </summary>
        public ActionResult BespokePopulateHelperBegin(IUniversalHelper helper, bool mustPopulateFromTempArea = false)
        {
            return helper.Result;
        }

        /// <summary>
        /// Finishes helper population by registering the user config file's schema helper with
        /// XmlSchemaFactory. UserConfigFile must implement IBespokeUserConfigFile, because
        /// otherwise the as cast yields null and reading SchemaHelper throws.
        /// </summary>
        public ActionResult BespokePopulateHelperEnd(IUniversalHelper helper, bool mustPopulateFromTempArea = false)
        {
            var filterData = helper.Model.UserConfigFile as IBespokeUserConfigFile;
            IXmlSchemaHelper schemaHelper = filterData.SchemaHelper;
            XmlSchemaFactory.InitialiseSchemaMap(schemaHelper);

            return helper.Result;
        }

        /// <summary>
        /// Resets both temp-area registry flags, the backed-up marker and the data-file timestamp,
        /// to empty strings so no value from an earlier run remains.
        /// </summary>
        public void BespokeInitialiseTempAreaFlags(IUniversalHelper helper)
        {
            helper.TraceMessage("---> In BespokeInitialiseTempAreaFlags");
            helper.SetAndTraceRawRegistryValue(LanviriaInstallerGlobal.TempReg.REGKEY_TEMP_ARE_DATA_FILES_BACKED_UP, "");
            helper.SetAndTraceRawRegistryValue(LanviriaInstallerGlobal.TempReg.REGKEY_TEMP_DATA_FILES_TIMESTAMP, "");
            helper.TraceMessage("<-- Out BespokeInitialiseTempAreaFlags");
        }

        /// <summary>
        /// Only for an Accountant Suite install, deletes the key file whose path comes from the
        /// old-style installation globals, with the install directory read from the registry.
        /// </summary>
        public ActionResult BespokeDoRemove(IUniversalHelper helper, GenericInstallMode mode)
        {
            helper.TraceMessage("---> In BespokeDoRemove");
            var currentSettings = LanviriaGlobal.DefaultSettings.GetDefaultSettings();

            if (currentSettings.IsAccountantSuite)
            {
                // The global directory is saved here and put back in finally, so overriding it for
                // the lookup below does not outlive this call, even if reading the registry or
                // deleting the file throws.
                var origValue = LanviriaGlobal.OldStyleInstallation.OLD_STYLE_ACC_PLUS_INSTALL_DIR;
                string fullPath = string.Empty;

                try
                {
                    var installDir = helper.ReadInstallDirectoryFromRegistry();
                    LanviriaGlobal.OldStyleInstallation.OLD_STYLE_ACC_PLUS_INSTALL_DIR = installDir;
                    // Read after the override, so the key-file path is taken while the registry
                    // directory is in place.
                    fullPath = LanviriaGlobal.OldStyleInstallation.OLD_STYLE_ACC_CM_PLUS_INSTALL_EXE;
                    fullPath.SafeDeleteFileIfExists(helper, "Removing Lanviria Accountant Suite key file [{0}]");
                }
                catch (Exception ex)
                {
                    // The failure is logged as an error and not rethrown, so removal carries on;
                    // fullPath is still empty if the exception came before it was read.
                    var builder = new StringBuilder();
                    builder.AppendFormat("Failed to remove Lanviria Accountant Suite key file [{0}]", fullPath).AppendLine()
                        .AppendLine(ex.ExceptionToDetailsString(true));
                    helper.LogMessage(Brarozo.GenInstaller.CustomAction.InstallLogMsgType.Error, builder.ToString());
                }
                finally
                {
                    LanviriaGlobal.OldStyleInstallation.OLD_STYLE_ACC_PLUS_INSTALL_DIR = origValue;
                }
            }

            helper.TraceMessage("<--- Out BespokeDoRemove");
            return helper.Result;
        }

        /// <summary>
        /// Delegates the choice of mode to CA and only adds tracing around it.
        /// </summary>
        public GenericInstallMode GetInstallModeForDoRemoveAction(IUniversalHelper helper)
        {
            helper.TraceMessage("---> In GetInstallModeForDoRemoveAction");
            var mode = CA.GetInstallModeForDoRemoveAction(helper);
            helper.TraceMessage("<--- Out GetInstallModeForDoRemoveAction [{0}]", mode);
            return mode;
        }

        public string BespokeGetInstallDirFromRegistry(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In BespokeGetInstallDirFromRegistry");
            // Reads 'Installation Path' with an empty default and strips any trailing slash, the
            // reverse of BespokeWriteInstallDirToRegistry, so a stored C:\App\ is returned as
            // C:\App.
            var parentInstallDir = helper.TraceRegistryValueString("Installation Path", string.Empty).TrimTrailingSlash();
            helper.TraceMessage("<-- Out BespokeGetInstallDirFromRegistry [{0}]", parentInstallDir);
            return parentInstallDir;
        }

        /// <summary>
        /// Stores the directory with a trailing slash added but returns the argument as passed, so
        /// the caller gets C:\App back while the registry holds C:\App\.
        /// </summary>
        public static string BespokeWriteInstallDirToRegistry(IUniversalHelper helper, string installDir)
        {
            helper.TraceMessage("--> In BespokeWriteInstallDirToRegistry [{0}]", installDir);
            helper.SetAndTraceRegistryValueString("Installation Path", installDir.AddTrailingSlash(), true);

            helper.TraceMessage("<-- Out BespokeWriteInstallDirToRegistry [{0}]", installDir);
            return installDir;
        }

        /// <summary>
        /// Runs the post-install sequence only on the normal code path; otherwise only the
        /// mock-error hook runs. The history entry is written or updated first, then each clean-up
        /// step runs only while helper.CanContinue is still true, so a step that stops the helper
        /// skips every later one.
        /// </summary>
        public ActionResult BespokePostInstall(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In BespokePostInstall");
            if (helper.IsNormalCode(AGlobal.Test.BespokePostInstall.Tests))
            {
                string destinationDirectory = helper.TraceRegistryValueString("Data Directory", string.Empty);
                // This default is used when the registry holds no company reference, and it is
                // what the checks below see in that case.
                string currentCompanyReference = helper.TraceRegistryValueString("Z_Active\\Company Reference", "????-??");
                // One timestamp is shared by the history entry and every sub-type, so they all
                // record the same moment.
                DateTime timestamp = DateTime.Now;
                string releaseLabel = helper.Model.MethodData.ReleaseLabelTxt;

                StringBuilder builder = new StringBuilder();

                // Do we need to create a guard file entry?
                var runDetails = LanviriaInstallHistoryFactory.HistoryUtils.HasInstallerBeenRunAlready(
                    releaseLabel,
                    helper.Model.MethodData.InternalBuildNumberTxt,
                    destinationDirectory);


                // A first run records release label, data directory, build number, company
                // reference and the sub-types for this flavour in one history entry.
                if (!runDetails.HasInstallerRun)
                {
                    helper.TraceMessage("First run of product family installer - need to create data guard file entry");
                    var subTypes = GenerateRunSubTypes(helper, timestamp);

                    LanviriaInstallHistoryFactory.HistoryUtils.AddInstallerRunEntry(
                        releaseLabel, 
                        destinationDirectory,
                        helper.Model.MethodData.InternalBuildNumberTxt,
                        currentCompanyReference, 
                        builder, 
                        timestamp, 
                        subTypes);
                }
                else
                {
                    // We've run the installer before, update the company-ref if necessary
                    if (!currentCompanyReference.IsCompanyRefUnregisteredOrEmpty())
                    {
                        // The stored reference is replaced only when the current one is registered
                        // and the stored one is unregistered or empty, or differs under a
                        // CurrentCulture comparison. For example, stored '????-??' and current
                        // 'AB12-34' leads to an update, while equal values leave the history
                        // alone.
                        if (runDetails.CompanyReference.IsCompanyRefUnregisteredOrEmpty()
                            || (!string.Equals(runDetails.CompanyReference, currentCompanyReference, StringComparison.CurrentCulture)))
                        {
                            LanviriaInstallHistoryFactory.HistoryUtils.UpdateCompanyRef(
                            releaseLabel,
                            destinationDirectory,
                            helper.Model.MethodData.InternalBuildNumberTxt,                            
                            currentCompanyReference,
                            helper);
                        }
                    }
                }

                // The previous installation will have written some entries to the registry.
                // These entries need to be removed.
                if (helper.CanContinue)
                {
                    RemoveOldStyleInstallerFromRegistry(helper);
                }

                // The previous installation will have written some shortcuts to the desktop.
                // These need to be removed.
                if (helper.CanContinue)
                {
                    // Shortcut paths are built under the user desktop directory; the two lists go
                    // to CA.RemoveObsoleteShortcuts in separate calls, and the second call runs
                    // regardless of the first.
                    var obsoleteShortcuts = new[]
                    {
                        Path.Combine(AGlobal.Programs.USER_DESKTOP_DIR, "Practice Manager.lnk")
                    };

                    CA.RemoveObsoleteShortcuts(helper, obsoleteShortcuts);

                    var AdditionalshortCutstoRemove = new[]
                    {
                        Path.Combine(AGlobal.Programs.USER_DESKTOP_DIR, "Lanviria Payroll.lnk")
                    };

                    CA.RemoveObsoleteShortcuts(helper, AdditionalshortCutstoRemove);
                }

                if (helper.CanContinue)
                {
                    // Old files are removed only if the registry and shortcut steps left
                    // CanContinue true.
                    RemoveObsoleteLanviriaFiles(helper);
                }



                //
                // If we are still in a position to continue, attempt to clone our HKCU keys to other user accounts
                //
                if (helper.CanContinue)
                {
                    // NOTE: At the moment this custom action is purely used to copy registry
                    // keys across to other user accounts.
                    CloneHKCUKeysToOtherUsers_HACK(helper);
                }
            }
            else
            {
                // Test branch: produces a mock error only when the matching test switch is set.
                Test_ThrowBespokePostInstallError(helper);
            }

            helper.TraceMessage("<-- Out BespokePostInstall (Result = {0})", helper.Result);
            return helper.Result;
        }

        /// <summary>
        /// Wraps CloneHKU for the current tax year. A false return is logged as an error, but any
        /// exception is swallowed, so this step never throws out of the post-install sequence.
        /// </summary>
        internal static void CloneHKCUKeysToOtherUsers_HACK(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In CloneHKCUKeysToOtherUsers_HACK");

            try
            {
                StringBuilder errors = new StringBuilder();
                // The tax year is passed as a string and fills the placeholder in any key template
                // that has one.
                bool clonedOk = CloneHKU(helper, helper.Model.MethodData.CurrentTaxYear.ToString(), errors);
                if (clonedOk == false)
                {
                    helper.LogMessage(InstallLogMsgType.Error, "{0}", errors.ToString());
                }
            }
            catch 
            {
                // Ignore all exceptions. Repeat...Ignore all exceptions. If this hack fails
                // there is nothing to be done but continue the installation for upgrading of the 
                // Accountant Suite and Payroll.
            }

            helper.TraceMessage("<-- Out CloneHKCUKeysToOtherUsers_HACK (Result = {0})", helper.Result);
        }

        /// <summary>
        /// Copies this product's settings keys from the current user's hive under HKEY_USERS to
        /// every other real user hive. Each template in HKCU_KEYS is prefixed with the 'VB and VBA
        /// Program Settings' base. Returns true only when no error was counted, and appends error
        /// text to the caller's builder.
        /// </summary>
        internal static bool CloneHKU(ISimpleTraceLog helper, string currentTaxYear, StringBuilder errors)
        {
            int errorsLogged = 0;
            try
            {
                string baseRelativeKeyName = @"Software\VB and VBA Program Settings";
                List<string> keysToClone = new List<string>();
                foreach (string hkcuKeyTemplate in LanviriaGlobal.Reg.Installer.HKCU_KEYS)
                {
                    string keyName = hkcuKeyTemplate;
                    // A name without '{' skips string.Format and is used verbatim; one with it,
                    // such as 'Rates {0}', has the tax year string substituted.
                    if (hkcuKeyTemplate.IndexOf('{') != -1)
                    {
                        keyName = string.Format(hkcuKeyTemplate, currentTaxYear);
                    }
                    keysToClone.Add(String.Format(@"{0}\{1}", baseRelativeKeyName, keyName));
                }

                // The current user's SID locates their hive under HKEY_USERS, which is where the
                // copy is read from rather than HKCU.
                string userSid = UserPrincipal.Current.Sid.ToString();
                string currentUserKeyBase = string.Format(@"{0}\{1}", userSid, baseRelativeKeyName);

                // If the current user has no base key there is nothing to copy; this counts as one
                // error and makes the method return false.
                bool keyExists = RegistryEx.DoesRegistryKeyExist(RegistryEx.HKU, currentUserKeyBase);

                if (keyExists)
                {
                    // Other profiles are HKU subkeys longer than 12 characters that are not
                    // '_Classes' hives and not the current SID. This drops short built-in entries
                    // such as .DEFAULT or S-1-5-18, which are 8 characters each.
                    var otherWindowsIdentities = RegistryEx.HKU.GetSubKeyNames()
                        .Where(skn => skn.Length > 12 && skn.IndexOf("_Classes") == -1 && !string.Equals(skn, userSid))
                        .ToList();

                    if (otherWindowsIdentities.Count > 0)
                    {
                        foreach (var key in keysToClone)
                        {
                            var currentUserKey = String.Format(@"{0}\{1}", userSid, key);
                            // Only keys the current user actually has are cloned, and a missing
                            // one is skipped without counting an error. CloneOurKey's failure
                            // count is added to the total.
                            bool currentUserKeyPresent = RegistryEx.DoesRegistryKeyExist(RegistryEx.HKU, currentUserKey);
                            if (currentUserKeyPresent)
                            {
                                errorsLogged += CloneOurKey(helper, userSid, currentUserKey, otherWindowsIdentities, errors);
                            }
                        }
                    }
                    else
                    {
                        // After filtering, only the current user remains. This is traced but not
                        // counted as an error, so the method still returns true.
                        helper.TraceMessage("Only detected a single non-default user account");
                    }
                }
                else
                {
                    ++errorsLogged;
                    errors.AppendLine("No non-default user account detected");
                }
            }
            catch (Exception ex)
            {
                // Any unexpected failure, such as the UserPrincipal lookup or registry
                // enumeration, counts once and its details go into errors.
                ++errorsLogged;
                errors.AppendLine("ScanHKU failed")
                    .AppendLine(ex.ExceptionToDetailsString(true));
            }

            bool ret = (errorsLogged == 0);
            return ret;
        }

        /// <summary>
        /// Copies one key to each other user by swapping the SID inside the key path, so
        /// S-1-5-21-A-1001\Software\... becomes S-1-5-21-A-1002\Software\... A failure for one user
        /// is counted and recorded in both that user's trace and the shared errors, and the loop
        /// moves on to the next user. The outer catch adds one more if the loop itself fails.
        /// Returns the number of failures.
        /// </summary>
        internal static int CloneOurKey(ISimpleTraceLog helper, string sid, string currentUserKey, List<string> otherUsers, StringBuilder errors)
        {
            int errorCount = 0;

            try
            {
                foreach (var otherUser in otherUsers)
                {
                    // A fresh trace per user, so each traced block describes one copy attempt.
                    StringBuilder trace = new StringBuilder();
                    string destinationKey = currentUserKey.Replace(sid, otherUser);
                    try
                    {
                        trace.AppendFormat("Cloning [{0}] to [{1}]...", currentUserKey, destinationKey);
                        LocalRegEx.CloneRegistryKey(LocalRegEx.HKU, currentUserKey, destinationKey);
                        trace.AppendLine("Cloned OK");
                    }
                    catch (Exception ex)
                    {
                        ++errorCount;
                        StringBuilder detectedError = new StringBuilder();
                        detectedError.AppendFormat("Failed to clone [{0}] to [{1}]", currentUserKey, destinationKey).AppendLine()
                            .AppendLine(ex.ExceptionToDetailsString(true));
                        trace.Append(detectedError);
                        errors.Append(detectedError);
                    }
                    // Traced for every user whether the copy succeeded or not.
                    helper.TraceMessage(trace.ToString());
                }
            }
            catch (Exception ex)
            {
                ++errorCount;
                errors.AppendFormat("Failed to clone [{0}]", currentUserKey).AppendLine()
                    .AppendLine(ex.ExceptionToDetailsString(true));
            }

            return errorCount;
        }

        /// <summary>
        /// Reads the install directory, validates it, and only then asks CA to delete the listed
        /// files under that directory. An empty or invalid directory is only traced and skipped,
        /// with no error raised.
        /// </summary>
        internal static void RemoveObsoleteLanviriaFiles(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In RemoveObsoleteLanviriaFiles");
            var installDir = helper.ReadInstallDirectoryFromRegistry();
            if (!string.IsNullOrWhiteSpace(installDir))
            {
                bool safeToRunIt = false;
                StringBuilder debugValidation = new StringBuilder();
                // ValidatePath sets safeToRunIt through ref and writes its reasoning into
                // debugValidation, which is traced only when the path is rejected.
                installDir.ValidatePath(debugValidation, ref safeToRunIt);

                if (safeToRunIt)
                {
                    var obsoleteFiles = new string[0];


                    // Each relative name is joined to the install directory, so 'old.dll' under
                    // C:\App becomes C:\App\old.dll.
                    string[] obsoleteFilesWithFullPaths = obsoleteFiles.Select(file => Path.Combine(installDir, file)).ToArray();
                    CA.RemoveObsoleteFiles(helper, obsoleteFilesWithFullPaths);
                }
                else
                {
                    StringBuilder builder = new StringBuilder();
                    builder.AppendFormat("Skipping removal of obsolete files - install directory is invalid [{0}]", installDir);
                    builder.AppendLine(debugValidation.ToString());

                    helper.TraceMessage(builder.ToString());
                }
            }
            else
            {
                helper.TraceMessage("Skipping removal of obsolete files - install directory is empty");
            }

            helper.TraceMessage("<-- Out RemoveObsoleteLanviriaFiles");
        }

        /// <summary>
        /// Lists the history sub-types for the installed flavour. Flags are tested in order, so
        /// Accountant Suite yields three entries (accountant, payroll, common) even if other flags
        /// are also set, Payroll yields two (payroll, common) and Compac yields one. Any other key
        /// throws ArgumentException.
        /// </summary>
        internal List<RunSubType> GenerateRunSubTypes(IUniversalHelper helper, DateTime timestamp)
        {
            var subTypes = new List<RunSubType>();

            var currentSettings = LanviriaGlobal.DefaultSettings.GetDefaultSettings();
            if (currentSettings.IsAccountantSuite)
            {
                subTypes.Add(GenerateAccountantRunSubtype(helper, timestamp));
                subTypes.Add(GeneratePayrollRunSubtype(helper, timestamp));
                subTypes.Add(GenerateCommonRunSubtype(helper, timestamp));
            }
            else if (currentSettings.IsPayroll)
            {
                subTypes.Add(GeneratePayrollRunSubtype(helper, timestamp));
                subTypes.Add(GenerateCommonRunSubtype(helper, timestamp));
            }
            else if (currentSettings.IsCompac)
            {
                subTypes.Add(GenerateCompacRunSubtype(helper, timestamp));
            }
            else
            {
                throw new ArgumentException(string.Format("Unexpected Lanviria key [{0}]", currentSettings.Key));
            }

            return subTypes;
        }

        /// <summary>
        /// Builds the accountant sub-type. The build number comes from misc data item
        /// COMPONENT_BN_KTIME_ACC and machine and user come from method data. The internal number
        /// is read from the registry value that BespokeSetFlavourAndSecure writes, and is empty if
        /// that value is absent.
        /// </summary>
        private RunSubType GenerateAccountantRunSubtype(IUniversalHelper helper, DateTime timestamp)
        {
            var runSubType = new RunSubType()
            {
                Timestamp = timestamp,
                BuildNumber = helper.Model.MethodData.MiscDataItemAsString(String.Format("COMPONENT_BN_{0}", "KTIME_ACC")),
                ComponentSubTypeKey = "KTIME_ACC",
                ComputerName = helper.Model.MethodData.ComputerName,
                UserName = helper.Model.MethodData.UserName,
                InternalNumber = helper.Reg.GetRegistryValueString("Z_Active\\KT Internal Number Accountant", string.Empty)
            };

            return runSubType;
        }

        /// <summary>
        /// Same shape for payroll, keyed KTIME_PAY and reading the payroll internal number.
        /// </summary>
        private RunSubType GeneratePayrollRunSubtype(IUniversalHelper helper, DateTime timestamp)
        {
            var runSubType = new RunSubType()
            {
                Timestamp = timestamp,
                BuildNumber = helper.Model.MethodData.MiscDataItemAsString(String.Format("COMPONENT_BN_{0}", "KTIME_PAY")),
                ComponentSubTypeKey = "KTIME_PAY",
                ComputerName = helper.Model.MethodData.ComputerName,
                UserName = helper.Model.MethodData.UserName,
                InternalNumber = helper.Reg.GetRegistryValueString("Z_Active\\KT Internal Number Payroll", string.Empty)
            };

            return runSubType;
        }

        /// <summary>
        /// The common sub-type has no internal number of its own, so 'N/A' is recorded instead of a
        /// registry read.
        /// </summary>
        private RunSubType GenerateCommonRunSubtype(IUniversalHelper helper, DateTime timestamp)
        {
            var runSubType = new RunSubType()
            {
                Timestamp = timestamp,
                BuildNumber = helper.Model.MethodData.MiscDataItemAsString(String.Format("COMPONENT_BN_{0}", "KTIME_COMMON")),
                ComponentSubTypeKey = "KTIME_COMMON",
                ComputerName = helper.Model.MethodData.ComputerName,
                UserName = helper.Model.MethodData.UserName,
                InternalNumber = "N/A"
            };

            return runSubType;
        }

        /// <summary>
        /// Compac variant, keyed KTIME_COMPAC and reading the Compac internal number.
        /// </summary>
        private RunSubType GenerateCompacRunSubtype(IUniversalHelper helper, DateTime timestamp)
        {
            var runSubType = new RunSubType()
            {
                Timestamp = timestamp,
                BuildNumber = helper.Model.MethodData.MiscDataItemAsString(String.Format("COMPONENT_BN_{0}", "KTIME_COMPAC")),
                ComponentSubTypeKey = "KTIME_COMPAC",
                ComputerName = helper.Model.MethodData.ComputerName,
                UserName = helper.Model.MethodData.UserName,
                InternalNumber = helper.Reg.GetRegistryValueString("Z_Active\\KT Internal Number Compac", string.Empty)
            };

            return runSubType;
        }

        /// <summary>
        /// Despite its name it throws nothing. When the RUN_BESPOKE_POST_INSTALL_ERROR test action
        /// is present, it logs a mock error and stores LogError's return value in helper.Result,
        /// which BespokePostInstall then returns. Without the switch it does nothing.
        /// </summary>
        internal static void Test_ThrowBespokePostInstallError(IUniversalHelper helper)
        {
            StringBuilder errorMessage = new StringBuilder();
            if (helper.Model.TestSwitches.HasTestActionHere("RUN_BESPOKE_POST_INSTALL_ERROR"))
            {
                errorMessage.Append("Mock Post Install Exception generated during the Bespoke Post Install method")
                    .AppendLine().AppendLine()
                    .AppendLine("No databases/files were harmed in the creation of this error :-)");

                helper.Result = helper.LogError(errorMessage.ToString());
            }
        }

        /// <summary>
        /// Only traces the diagnostic registry settings and rollback keys; nothing is saved, and
        /// the result passes through.
        /// </summary>
        public ActionResult BespokeSaveProductSettings(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In BespokeSaveProductSettings");
            helper.TraceMessage("Trace Installer-Only Reg Keys");
            helper.TraceMessage(helper.Reg.GetDiagnosticRegistrySettings());
            helper.TraceMessage(helper.Model.RollbackKeys.ToString());

            helper.TraceMessage("<-- Out BespokeSaveProductSettings (Result = {0})", helper.Result);

            return helper.Result;
        }

        /// <summary>
        /// Same tracing as BespokeSaveProductSettings; nothing is restored.
        /// </summary>
        public ActionResult BespokeRestoreProductSettings(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In BespokeRestoreProductSettings");
            helper.TraceMessage("Trace Installer-Only Reg Keys");
            helper.TraceMessage(helper.Reg.GetDiagnosticRegistrySettings());
            helper.TraceMessage(helper.Model.RollbackKeys.ToString());

            helper.TraceMessage("<-- Out BespokeRestoreProductSettings (Result = {0})", helper.Result);

            return helper.Result;
        }

        /// <summary>
        /// Hook with no work beyond entry and exit tracing.
        /// </summary>
        public ActionResult BespokeRestoreInstallation(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In BespokeRestoreInstallation");

            helper.TraceMessage("<-- Out BespokeRestoreInstallation");

            return helper.Result;
        }

        /// <summary>
        /// Runs as a lambda inside CA.SaveDataPath, which supplies the helper. Writes DATABASEDIR
        /// to the 'Data Directory' value that BespokePostInstall later reads, and sets the session
        /// target path with a trailing slash. It then uses the install history for that directory
        /// to decide which database components run. Each recorded sub-type gets
        /// RUN_&lt;key&gt;_COMPONENT set to No, while a fresh install sets Yes for every sub-type
        /// of the current flavour, for example RUN_KTIME_PAY_COMPONENT.
        /// </summary>
        public ActionResult BespokeSaveDataPath(Session session)
        {
            return CA.SaveDataPath(session, helper =>
                {
                    helper.TraceMessage("--> In BespokeSaveDataPath");
                    var destinationDirectory = helper.TraceSessionVariable("DATABASEDIR");

                    // => write new value for 'Data Directory'
                    helper.SetAndTraceRegistryValueString("Data Directory", destinationDirectory, true);
                    SessionUtils.SetSessionTargetPath(helper, "DATABASEDIR", destinationDirectory.AddTrailingSlash());
                    var releaseLabel = helper.Model.MethodData.ReleaseLabelTxt;
                    helper.TraceMessage("About to read install run specifically for current product release [{0}]...", releaseLabel);

                    // The lookup uses the same release label, build number and directory as
                    // BespokePostInstall, so both agree on whether this is a first run.
                    var runDetails = LanviriaInstallHistoryFactory.HistoryUtils.HasInstallerBeenRunAlready(
                        releaseLabel,
                        helper.Model.MethodData.InternalBuildNumberTxt,
                        destinationDirectory);

                    if (runDetails.HasInstallerRun)
                    {
                        helper.TraceMessage("Found Installer [{0}] BuildNumber [{1}] Company Ref [{2}]", runDetails.ParentInstallerType, runDetails.ParentBuildNumber, runDetails.CompanyReference);

                        // For all installed sub-types, disable installation
                        foreach (RunSubType currentInstalledSubType in runDetails.SubTypeCollection)
                        {
                            helper.TraceMessage("  ==> Containing component [{0}] BuildNumber [{1}] Component Number [{2}] User [{3}] Machine [{4}] Date: {5:yyyy-MM-dd HH:mm:ss}",
                                currentInstalledSubType.ComponentSubTypeKey, currentInstalledSubType.BuildNumber, currentInstalledSubType.InternalNumber, currentInstalledSubType.UserName, currentInstalledSubType.ComputerName, currentInstalledSubType.Timestamp);
                            // Only sub-types found in the history are switched off; other RUN_
                            // variables keep whatever value they already had.
                            string componentInstallSessionVariable = string.Format("RUN_{0}_COMPONENT", currentInstalledSubType.ComponentSubTypeKey);
                            helper.TraceMessage("Changing setting for data component session variable {0} to DISABLE component", componentInstallSessionVariable);
                            helper.SetAndTraceSessionVariable(componentInstallSessionVariable, "No");
                        }
                    }
                    else
                    {
                        // This is a new install, so enable the appropriate database components
                        var subTypes = GenerateRunSubTypes(helper, DateTime.Now);
                        // On a new install the sub-types are generated only to learn their keys;
                        // the timestamp they carry is not stored here.
                        foreach (RunSubType sub in subTypes)
                        {
                            string componentInstallSessionVariable = string.Format("RUN_{0}_COMPONENT", sub.ComponentSubTypeKey);
                            helper.TraceMessage("Setting data component session variable {0} to ENABLED", componentInstallSessionVariable);
                            helper.SetAndTraceSessionVariable(componentInstallSessionVariable, "Yes");
                        }
                    }
                    helper.TraceMessage("<-- Out BespokeSaveDataPath");
                });
        }

        /// <summary>
        /// Thin wrapper that delegates history writing to CA.
        /// </summary>
        public void BespokeWriteHistoryFiles(IUniversalHelper helper)
        {
            helper.TraceMessage("----> In BespokeWriteHistoryFiles");

            CA.WriteHistoryFiles(helper);

            helper.TraceMessage("<---- Out BespokeWriteHistoryFiles");
        }

        /// <summary>
        /// Stores the session's sub-type key in the registry, traces the schema map and sets the
        /// free-space thresholds. It then copies the three KT internal numbers from session
        /// variables to the Z_Active registry values that the Generate*RunSubtype methods read.
        /// Like BespokePopulateHelperEnd, it needs UserConfigFile to implement
        /// IBespokeUserConfigFile.
        /// </summary>
        public void BespokeSetFlavourAndSecure(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In BespokeSetFlavourAndSecure");

            var subTypeKey = helper.TraceSessionVariable("LANVIRIA_SUBTYPE_KEY");
            helper.SetAndTraceRawRegistryValue("Software\\BRAROZO Lanviria\\Lanviria\\CurrentInstallSubTypeKey", subTypeKey);

            var filterData = helper.Model.UserConfigFile as IBespokeUserConfigFile;
            IXmlSchemaHelper schemaHelper = filterData.SchemaHelper;
            helper.TraceMessage(schemaHelper.ReadOnlySchemaMap.ToString());

            // 1L << 30 is 1,073,741,824 bytes, and times 4 gives 4,294,967,296 as the minimum.
            // Shifting a long avoids the int overflow that 4 GB would cause.
            long drive_space_4gb = (1L << 30) * 4; // 4GB
            helper.TraceMessage("Setting minimum drive space to {0}GB", 4L);
            helper.SetAndTraceSessionVariable("FREESPACE_MINSPACE_IN_BYTES", drive_space_4gb.ToString());

            // 15 × 1,073,741,824 = 16,106,127,360 bytes recommended. The traced 4L and 15L are
            // separate literals, so changing a size means updating both lines.
            long drive_space_15gb = (1L << 30) * 15; //15 GB
            helper.TraceMessage("Setting recommend drive space to {0}GB", 15L);
            helper.SetAndTraceSessionVariable("FREESPACE_RECOMMENED_SPACE_IN_BYTES", drive_space_15gb.ToString());

            var accInternalNumber = helper.TraceSessionVariable("KT_INTERNAL_NUMBER_ACC");
            helper.SetAndTraceRegistryValueString("Z_Active\\KT Internal Number Accountant", accInternalNumber, true);

            var payInternalNumber = helper.TraceSessionVariable("KT_INTERNAL_NUMBER_PAY");
            helper.SetAndTraceRegistryValueString("Z_Active\\KT Internal Number Payroll", payInternalNumber, true);

            var compacInternalNumber = helper.TraceSessionVariable("KT_INTERNAL_NUMBER_COMPAC");
            helper.SetAndTraceRegistryValueString("Z_Active\\KT Internal Number Compac", compacInternalNumber, true);

            helper.TraceMessage("Trace Installer-Only Reg Keys");
            helper.TraceMessage(helper.Reg.GetDiagnosticRegistrySettings());
            helper.TraceMessage(helper.Model.RollbackKeys.ToString());

            // Traces only whether the HKCU handle is available, not its contents.
            helper.TraceMessage("HKCU = [{0}]", RegistryEx.HKCU != null);
            helper.TraceMessage("<-- Out BespokeSetFlavourAndSecure");
        }

        /// <summary>
        /// Hook with no work beyond entry and exit tracing.
        /// </summary>
        public void BespokeSetFlavourAndSecurePostConfigFile(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In BespokeSetFlavourAndSecurePostConfigFile");

            helper.TraceMessage("<-- Out BespokeSetFlavourAndSecurePostConfigFile");
        }

        public ActionResult BespokeStartOfExecution(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In BespokeStartOfExecution");

            // Called through helper.Bespoke rather than on this instance, so whichever
            // implementation the helper holds is the one that runs.
            helper.Bespoke.BespokeRestoreProductSettings(helper);

            helper.TraceMessage("<-- Out BespokeStartOfExecution (Result = {0})", helper.Result);

            return helper.Result;
        }

        /// <summary>
        /// Picks the old product code list for the current flavour. For each code whose Uninstall
        /// key has an UninstallString value, it deletes that whole product key. A failed delete is
        /// reported but does not stop the loop. In silent mode neither success nor failure is
        /// reported. Codes with no UninstallString are only counted and summarised once at the end.
        /// </summary>
        public void RemoveOldStyleInstallerFromRegistry(IUniversalHelper helper)
        {
            helper.TraceMessage("--> In RemoveOldStyleInstallerFromRegistry");
            var subType = LanviriaGlobal.DefaultSettings.GetDefaultSettings();

            string[] guids = null;
            if (subType.IsAccountantSuite)
                guids = OLD_PRODUCT_GUIDS_ACCSUITE;
            else if (subType.IsPayroll)
                guids = OLD_PRODUCT_GUIDS_PAYROLL;
            else if (subType.IsCompac)
                guids = OLD_PRODUCT_GUIDS_COMPAC;

            helper.TraceMessage("Scanning for obsolete [{0}] products...",  subType.ProductName);

            // Silent mode is read from the registry, not from the session.
            var goingSilent = (helper.GetInstallModeFromRegistry() == GenericInstallMode.Silent);
            var reg = helper.Reg;
            var oldProducts = guids.Select(g => new OldProductGuid { ProductGuid = g }).ToList();
            int skippedCount = 0;
            
            foreach (var guid in oldProducts)
            {
                // Presence is tested on the UninstallString value, so a product key lacking that
                // value is treated as absent and left in place.
                if (reg.DoesRegistryFullPathValueExist(guid.FullPathToUninstallString))
                {
                    bool removedOk = false;
                    Exception removeFailureReason = null;
                    try
                    {
                        reg.DeleteRegistryKeyWithFullPath(guid.FullPathToProductGuid);
                        removedOk = true;
                    }
                    catch (Exception ex)
                    {
                        removeFailureReason = ex;
                    }
                    finally
                    {
                        // Don't want to pop up logging messages during silent install/uninstall
                        if (!goingSilent)
                        {
                            if (removedOk)
                            {
                                helper.TraceMessage("Old Product {0}...deleted", guid.ProductGuid);
                            }
                            else
                            {
                                helper.LogMessage(
                                    InstallLogMsgType.Error, 
                                    "Old Product {0}...failed to remove old product key", 
                                    guid.ProductGuid);

                                if (removeFailureReason != null)
                                {
                                    helper.LogMessage(
                                        InstallLogMsgType.Error, 
                                        "Reason: {0}", 
                                        removeFailureReason.ExceptionToExpandedDetails(true));
                                }
                            }
                        }
                    }
                }
                else
                {
                    skippedCount++;
                }
            }

            if (skippedCount != 0)
            {
                helper.TraceMessage(
                    "Skipped removal of {0} old products. No keys found",
                    skippedCount);
            }

            helper.TraceMessage("<-- Out RemoveOldStyleInstallerFromRegistry");
        }

        /// <summary>
        /// Old uninstall product codes scanned for the Accountant Suite flavour.
        /// </summary>
        private static string[] OLD_PRODUCT_GUIDS_ACCSUITE = new[]{
            @"{0317603C-B544-40D2-A807-3F6293557603}",
            @"{10F39D3A-6EF4-4F31-998E-ED90B48F0B7E}",
            @"{181F92A6-0FC4-4925-8F70-BB0450CCFCA5}",
            @"{19CECE26-0B50-4C04-B8B8-7602E66789D3}", 
            @"{1BC19C97-BB1E-4D54-8F4D-0BD747E7B05B}",
            @"{1E7F9141-7717-4964-BCF9-ACC2985BA0AB}",
            @"{20D7D248-60D6-4590-8E2C-14DC8A218D57}",
            @"{26631858-29F7-46D5-908F-3EE8C121AEC7}",
            @"{29D35514-D0A5-45C2-A499-4AA507507113}",
            @"{39B86967-66B8-4CC4-9CA8-71A5D9FA3702}",
            @"{3DE8FEC1-C8F4-45E2-8DBD-7CF05B388DA6}",
            @"{4B8D2A30-DC75-4F42-9559-17CD0DB8FA4D}",
            @"{4D0579C5-6288-421A-9488-4088F975641D}",
            @"{54A53A2B-8761-43C2-A076-B9C2F8150062}",
            @"{5D96B1A8-F649-458C-9724-822DBBC0CDE4}",
            @"{64C6B141-C07F-4290-87D2-DA12F611DC76}",
            @"{71877723-FF2E-4DFB-A6D3-C1362E7A8F58}",
            @"{71B3BB01-C777-4D5F-92A1-E02F0EFDDBCB}",
            @"{77B8F992-374A-41B6-9082-9A99EED75C88}",
            @"{7F49D381-16DB-4B05-B2E2-D515EE570B3E}",
            @"{820506E6-92D3-4BA7-B9EA-D01EA9A8B1DB}",
            @"{848F669E-2B9C-43DC-9088-46B114917B18}",
            @"{849F309E-3F58-4883-B027-CC43AC1128CA}",
            @"{8E291B36-7E77-4364-8F8A-4BCC3A46D351}",
            @"{91004136-365D-43CF-97F9-3DDD712A3DBB}",
            @"{94A0F145-7C56-4160-83CA-896F8F7E3EAC}",
            @"{9F05ED68-5202-401D-8E56-EDD3DBC6F105}",
            @"{A96C3B9E-3E7E-43ED-AAA8-FB6F65CA937C}",
            @"{AFCE928D-CC84-4AB3-A19D-E4A98F91D940}",
            @"{BB2A8CD6-E86D-4BC6-9638-9F2D77DB4C22}",
            @"{C2341614-8C79-4872-A7BD-61E66391DE1D}",
            @"{C781568A-71AF-47D8-BD80-E9D45A1872D6}",
            @"{D22D39F0-4CBF-49B4-BA8D-8AACADE331F8}",
            @"{D4900AD5-6881-4BA9-9452-78E41CA8997E}",
            @"{DF1A0CC8-8C14-45F9-930B-FBFBAF2D0702}",
            @"{EAEEA3E1-DD20-4769-8A91-6EDCCA35FEA6}",
            @"{EEE9C8BF-53A0-422F-B240-2A57027B1595}",
            @"{FC73DD7D-4BCF-412E-9B17-49DA673021AA}"};

        /// <summary>
        /// Old uninstall product codes scanned for the Payroll flavour.
        /// </summary>
        private static string[] OLD_PRODUCT_GUIDS_PAYROLL = new[] {
            @"{A1C1AEA6-A2DC-494B-86D5-82114157CC97}",
            @"{446E4A45-6C29-44F3-A9E6-5ADF058671EA}",
            @"{44C2D010-3FFE-4E98-97D1-93C2BC59BF0D}",
            @"{4EE00584-FBEE-42F5-8E69-277A06004206}",
            @"{75AC7CE0-C023-4944-9D6B-DFDDF185D1E1}",
            @"{7D089EAC-FF5C-4932-B224-271454FAA5E7}"};

        /// <summary>
        /// Compac has no old codes, so its scan removes nothing and reports no skips.
        /// </summary>
        private static string[] OLD_PRODUCT_GUIDS_COMPAC = new string[0];

        /// <summary>
        /// Builds the registry paths for one product code. Path.Combine joins with a backslash on
        /// Windows, so code {X} maps to Software\Microsoft\Windows\CurrentVersion\Uninstall\{X},
        /// and the uninstall path adds \UninstallString, ending in the value name.
        /// </summary>
        private class OldProductGuid
        {
            public const string UNINSTALL_ROOT = @"Software\Microsoft\Windows\CurrentVersion\Uninstall";

            public string ProductGuid { get; set; }

            public string FullPathToProductGuid
            {
                get { return Path.Combine(UNINSTALL_ROOT, this.ProductGuid); }
            }
            public string FullPathToUninstallString
            {
                get { return Path.Combine(this.FullPathToProductGuid, "UninstallString"); }
            }

            /// <summary>
            /// Gives the bare product code, without any path.
            /// </summary>
            public override string ToString()
            {
                return this.ProductGuid;
            }
        }
    }
}
