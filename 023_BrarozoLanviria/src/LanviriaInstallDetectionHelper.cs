/*
 * Works out whether a Lanviria product is already installed and records the result in a
 * DetectedStateInfo: the active directory, its version, its data directory and whether this is an
 * existing or a new install. FindExistingInstallation is the entry point. If no active directory
 * is set yet, it runs an old-style scan, which reads the registry for Accountant Suite and an ini
 * file for Payroll. A valid directory then becomes an existing install and its data directory is
 * looked up; otherwise session or default directories are used for a new install. The lookup
 * helpers report through success and failure callbacks and append to one shared StringBuilder,
 * which the calling method traces once at the end. GetInstallDirFromRegistry separately reads an
 * "Installation Path" value under HKLM and deletes that value when it points to a bad or missing
 * folder.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using Brarozo.Generic;
using Brarozo.Generic.Model;
using Brarozo.IfxLite;
using Brarozo.Lanviria.Framework;
using Brarozo.Lanviria.Detection;

namespace Brarozo.Lanviria
{
    /// <summary>
    /// Contains helper methods to find an existing Lanviria install.
    /// </summary>
    static public class LanviriaInstallDetectionHelper
    {
        /// <summary>
        /// helper, subType and dirDataMgr must be non-null. sessionDirs is not checked and is only
        /// read on the paths that fall back to SetNewInstallDirectories.
        /// </summary>
        public static void FindExistingInstallation(ISimpleTraceLog helper, ILanviriaInstallerSubType subType, DetectedStateInfo dirDataMgr, DirectoriesFromSession sessionDirs)
        {
            if (null == helper)
            {
                var ex = new ArgumentNullException("helper");
                throw ex;
            }
            if (null == subType)
            {
                var ex = new ArgumentNullException("subType");
                throw ex;
            }
            if (null == dirDataMgr)
            {
                var ex = new ArgumentNullException("dirDataMgr");
                throw ex;
            }

            // The key root is set before the registry manager is fetched, and that manager is then
            // handed to the old-style scan and the data-directory lookup.
            LocalRegEx.SetKeyRoot(subType.RegInstallPropertiesRootKey);

            var regMgr = LocalRegEx.GetRegistryManager();

            //While we no longer want to scan for old style installs when the system attributes don't exist,
            //it is still useful to do in case an install has some errors that cause us to not detect it properly at system attrib level.
            //This allows us to try to find an install in all cases when we don't find one at system attrib level already
            if (null == dirDataMgr.ActiveDirectory)
            {
                // Sets ActiveDirectory and marks it valid only when the Accountant Suite or
                // Payroll scan succeeds; the check below reads whatever this call left behind.
                FindOldStyleInstallDir(helper, subType, dirDataMgr, regMgr);
            }
            //Modified to support old installer, which does not have all system attributes
            if (null != dirDataMgr.ActiveDirectory && dirDataMgr.ActiveDirectory.IsInstallDirValid == IsChecked.Yes)
            {
                // The state is marked as an existing install before the version and data directory
                // are read; a failed data-directory lookup later overwrites it with NewInstall.
                dirDataMgr.DetectedState = DetectedStateType.ExistingInstall;

                // The version comes from the file version resource of the subtype's version DLL
                // inside the install directory.
                var localFiPath = Path.Combine(dirDataMgr.ActiveDirectory.InstallDir, subType.VersionFileName);
                if (File.Exists(localFiPath))
                {
                    try
                    {
                        dirDataMgr.ActiveDirectory.CurrentVersion = new Version(System.Diagnostics.FileVersionInfo.GetVersionInfo(localFiPath).FileVersion);
                    }
                    catch (Exception ex)
                    {
                        dirDataMgr.ActiveDirectory.CurrentVersion = new Version(0, 0, 0, 0);
                    }
                }
                else
                {
                    // A missing version file still leaves the state as ExistingInstall, only with
                    // version 0.0.0.0.
                    dirDataMgr.ActiveDirectory.CurrentVersion = new Version(0, 0, 0, 0);
                }

                //If an install dir was found, also find data directory
                FindDataDirectory(helper, subType, dirDataMgr.ActiveDirectory as ILanviriaInstallDirectoryInfo, regMgr, () =>
                    {
                        // Runs only when every data-directory source fails. It switches the whole
                        // result to a new install, replacing ActiveDirectory.
                        SetNewInstallDirectories(dirDataMgr, sessionDirs);
                        // Has to come after SetNewInstallDirectories, because that call puts a new
                        // object into ActiveDirectory and the version must be set on that object.
                        dirDataMgr.ActiveDirectory.CurrentVersion = new Version(0, 0, 0, 0);
                    }); //If something goes wrong, at least we'll get back a default path and move on
            }
            else
            {
                // Reached when no directory was found or the one found is not marked valid. The
                // replacement directory gets version 0.0.0.0.
                SetNewInstallDirectories(dirDataMgr, sessionDirs);
                dirDataMgr.ActiveDirectory.CurrentVersion = new Version(0, 0, 0, 0);
            }
        }


        /// <summary>
        /// Only the Accountant Suite and Payroll branches can set ActiveDirectory. For any other
        /// subtype dirDataMgr is left untouched and only the header lines are traced. Failures are
        /// not logged to the trace log beyond what was appended to msg.
        /// </summary>
        internal static void FindOldStyleInstallDir(ISimpleTraceLog helper, ILanviriaInstallerSubType subType, DetectedStateInfo dirDataMgr, IRegistryEx regMgr)
        {
            helper.TraceMessage("Scanning for old style Lanviria installation directory attributes....");
            var msg = new StringBuilder();

            if (subType.IsAccountantSuite)
            {
                msg.AppendLine("Accountant Suite installation detection in progress....");
                msg.AppendLine();

                //Prioritize the x64 key
                var exeRegPath = LanviriaGlobal.OldStyleInstallation.OLD_STYLE_REG_EXEPATH_1;
                // Each attempt is written into msg, so the single trace at the end shows which
                // keys were tried and in what order.
                msg.AppendFormat("Scanning registry [{0}] for {1} ....", exeRegPath, "Install directory").AppendLine();

                // Only the success callback sets this flag. The failure callbacks do nothing, so
                // the flag stays false whenever the lookup fails or throws.
                bool haveFoundInstallDir = false;
                // The registry value names a directory that must exist;
                // PopulateFoundInstallDirInfo then uses its parent as the install directory.
                FindParentDirectoryFromIRegPathItem(msg, exeRegPath, subType.ProductName, "Install directory", 
                    (dir) =>
                    {
                        haveFoundInstallDir = PopulateFoundInstallDirInfo(dirDataMgr, dir, msg);
                    },
                    () =>
                    {
                        //We don't worry about logging here since we'll just try again later
                    });

                //If nothing found, try the x86 key..
                if (!haveFoundInstallDir)
                {
                    // The second key is read only when the first produced no install directory.
                    exeRegPath = LanviriaGlobal.OldStyleInstallation.OLD_STYLE_REG_EXEPATH_2;
                    msg.AppendFormat("Scanning registry [{0}] for {1} ....", exeRegPath, "Install directory").AppendLine();

                    FindParentDirectoryFromIRegPathItem(msg, exeRegPath, subType.ProductName, "Install directory",
                    (dir) =>
                    {
                        haveFoundInstallDir = PopulateFoundInstallDirInfo(dirDataMgr, dir, msg);
                    },
                    () =>
                    {
                        //We don't worry about logging here since we'll just try again later
                    });
                }
            }//If it is Payroll installation
            else if (subType.IsPayroll)
            {
                // The "ExePath" ini value is a file path, and the helper passes its
                // already-existing parent folder. That folder is marked valid directly, with
                // isFromRegistry false.
                FindParentDirectoryFromPayrollIniFile("ExePath", "Install directory", msg,
                        (parentDir) =>
                            {
                                dirDataMgr.ActiveDirectory = new LanviriaInstallDirectoryInfo(parentDir.FullName, false);
                                dirDataMgr.TestedDirectories.Add(dirDataMgr.ActiveDirectory);
                                dirDataMgr.ActiveDirectory.IsInstallDirValid = IsChecked.Yes;
                            },
                        (m) =>
                            {
                                //We don't worry about logging here since we'll just try again later
                            }
                        );
            }


            // Everything collected by both branches goes to the trace in one message.
            helper.TraceMessage(msg.ToString());
        }//End of FindOldStyleInstallDir()


        /// <summary>
        /// dir has already been checked to exist by FindParentDirectoryFromIRegPathItem, and its
        /// parent becomes the install directory, for example C:\Lanviria\program gives C:\Lanviria.
        /// Always returns true. If dir is a drive root, Parent is null and the exception is caught
        /// by the calling helper, which then runs its failure callback.
        /// </summary>
        private static bool PopulateFoundInstallDirInfo(DetectedStateInfo dirDataMgr, string dir, StringBuilder msg)
        {
            bool rtnval;
            var exeDir = new DirectoryInfo(dir);

            msg.Append("Found directory").AppendLine();

            dirDataMgr.ActiveDirectory = new LanviriaInstallDirectoryInfo(exeDir.Parent.FullName, false);
            dirDataMgr.TestedDirectories.Add(dirDataMgr.ActiveDirectory);
            dirDataMgr.ActiveDirectory.IsInstallDirValid = IsChecked.Yes;
            rtnval = true;

            return rtnval;
        }//End of PopulateFoundInstallDirInfo()


        /// <summary>
        /// All four arguments must be non-null. When the registry value is absent, dirData is left
        /// unchanged and only the scanning message is traced.
        /// </summary>
        public static void GetInstallDirFromRegistry(ISimpleTraceLog helper, ILanviriaInstallerSubType subType, DetectedStateInfo dirData, IRegistryEx regMgr)
        {
            if (null == helper)
            {
                var ex = new ArgumentNullException("helper");
                throw ex;
            }
            if (null == subType)
            {
                var ex = new ArgumentNullException("subType");
                throw ex;
            }
            if (null == dirData)
            {
                var ex = new ArgumentNullException("dirData");
                throw ex;
            }
            if (null == regMgr)
            {
                var ex = new ArgumentNullException("regMgr");
                throw ex;
            }


            //Read install dir from registry
            var productName = subType.ProductName;
            // Path.Combine joins the subtype's root key and "Installation Path" with a backslash
            // to form the registry path read under HKLM.
            var rp = Path.Combine(subType.RegInstallPropertiesRootKey, "Installation Path");
            var actRoot = regMgr.HKLM;

            helper.TraceMessage("Scanning {0} install dir registry location at [{1}\\{2}]...", productName, actRoot.ToHiveName(), rp);
            var installExists = regMgr.DoesRegistryValueExist(actRoot, rp);
            if (installExists)
            {
                var installDir = regMgr.GetRegistryValueString(actRoot, rp, string.Empty);
                // An empty or null value skips trimming and goes on to path validation as it is.
                installDir = (!string.IsNullOrEmpty(installDir)) ? installDir.Trim().TrimTrailingSlash() : installDir;

                // isFromRegistry is true here, while the old-style scan and the new-install
                // defaults pass false. The entry is added to TestedDirectories before it is known
                // to be valid.
                dirData.ActiveDirectory = new LanviriaInstallDirectoryInfo(installDir, true);
                dirData.TestedDirectories.Add(dirData.ActiveDirectory);

                helper.TraceMessage("Found {0} install dir registry entry [{1}] at [{2}\\{3}].", productName, dirData.ActiveDirectory.InstallDir, actRoot.ToHiveName(), rp);


                //Ensure install directory exists
                var validPathErrors = new StringBuilder();
                var validInstallPath = false;
                // ValidatePath reports through the ref flag and writes its reasons into
                // validPathErrors, which are traced only when the path is invalid.
                PathsEx.ValidatePath(dirData.ActiveDirectory.InstallDir, validPathErrors, ref validInstallPath);
                if (validInstallPath)
                {
                    // Validation of the path string comes first; existence on disk is checked only
                    // for a path that passes it.
                    var dirInstalled = Directory.Exists(dirData.ActiveDirectory.InstallDir);
                    if (dirInstalled)
                    {
                        // Only this branch marks the registry directory valid, and
                        // FindExistingInstallation reads that mark to decide on an existing
                        // install.
                        dirData.ActiveDirectory.IsInstallDirValid = IsChecked.Yes;
                    }
                    else
                    {
                        // The missing-folder case is recorded with the same failure reason as a
                        // malformed path.
                        dirData.ActiveDirectory.QuickFailureReason = "Invalid Path";
                        dirData.ActiveDirectory.IsInstallDirValid = IsChecked.No;

                        //Since physical folder is missing, try deleting registry entry
                        helper.TraceMessage("The physical folder indicated by registry [{0}\\{1}] entry is missing...Deleting invalid registry entry", actRoot.ToHiveName(), rp);
                        // Removes the value from HKLM so that the stale folder path is no longer
                        // stored there.
                        regMgr.DeleteRegistryValue(actRoot, rp);
                    }

                    // Logs whether the folder exists in both cases, after any deletion has been
                    // done.
                    helper.TraceMessage("{0} install dir [{1}] {2} from [{3}\\{4}].", productName, dirData.ActiveDirectory.InstallDir, dirInstalled ? "exists" : "does not exist", actRoot.ToHiveName(), rp);
                }
                else
                {
                    //Bad file dir location.
                    dirData.ActiveDirectory.QuickFailureReason = "Invalid Path";
                    // A malformed path never reaches the Directory.Exists check.
                    dirData.ActiveDirectory.IsInstallDirValid = IsChecked.No;
                    var msg = new StringBuilder();
                    msg.AppendFormat("{0} install dir path registry entry [{1}] is invalid from [{2}\\{3}].", productName, dirData.ActiveDirectory.InstallDir, actRoot.ToHiveName(), rp).AppendLine()
                       .AppendLine(validPathErrors.ToString());

                    helper.TraceMessage(msg.ToString());

                    //Since registry path to folder is wrong, try deleting registry entry
                    helper.TraceMessage("The registry entry [{0}\\{1}] is invalid...Deleting invalid registry entry", actRoot.ToHiveName(), rp);
                    // The malformed value is deleted too, in the same way as a missing folder.
                    regMgr.DeleteRegistryValue(actRoot, rp);
                }
            }
        }//End of GetInstallDirFromRegistry()


        //When we cannot find an install, just interpret the previous install or session dirs
        //when we don't find an existing install
        internal static void SetNewInstallDirectories(DetectedStateInfo dirDataMgr, DirectoriesFromSession sessionDirs)
        {
            // Always sets NewInstall and replaces ActiveDirectory. Directories come from, in
            // priority order: defaults when the session supplied nothing; the session's install
            // and data directories as given when the data directory cannot be derived; otherwise
            // the standard layout built from the session's install directory.
            LanviriaInstallDirectoryInfo kDir = null;

            dirDataMgr.DetectedState = DetectedStateType.NewInstall;

            //When we can't determine already where Lanviria was installed, interpret
            //the command line args
            if (sessionDirs.IsEmpty)
            {
                //Nothing was supplied, so fall back to the defaults
                var defDirs = new DefaultDirs();
                // With nothing from the session, both the install and data directories come from
                // the parameterless DefaultDirs.
                kDir = new LanviriaInstallDirectoryInfo(defDirs.InstallDir, false);
                kDir.DataDir = defDirs.DataDir;
            }
            else
            {
                //We have command line arguments that should take priority
                if (!sessionDirs.CanUpdateDataDirFromInstallDirOnNewInstall)
                {
                    //Not a new style install, or not enough information to try and overlay data onto install specified.
                    //Prioritize the directories specified.
                    kDir = new LanviriaInstallDirectoryInfo(sessionDirs.InstallDir, false);
                    // Both session values are used exactly as supplied, without building a
                    // standard subdirectory layout.
                    kDir.DataDir = sessionDirs.DataDir;
                }
                else
                {
                    //This is a new style install, or command line args matches up to the structure
                    //of new style installs
                    var defDirs = new DefaultDirs(sessionDirs.InstallDir); //This determines the standard subdirectory for a standard install
                    // Only the session install directory is used here; the data directory is
                    // derived from it by DefaultDirs, not taken from the session.
                    kDir = new LanviriaInstallDirectoryInfo(defDirs.InstallDir, false);
                    kDir.DataDir = defDirs.DataDir;
                }
            }

            dirDataMgr.ActiveDirectory = kDir;
            // TestedDirectories keeps earlier entries, so after a failed detection it can hold
            // both the rejected directory and this new one.
            dirDataMgr.TestedDirectories.Add(dirDataMgr.ActiveDirectory);
        }//End of SetNewInstallDirectories()

        /// <summary>
        /// Sets installInfo.DataDir from the first source that yields an existing directory.
        /// OnFailure runs only after every source for the subtype has failed. For Compac or any
        /// other subtype neither DataDir nor OnFailure is touched.
        /// </summary>
        public static void FindDataDirectory(ISimpleTraceLog helper, ILanviriaInstallerSubType subType, ILanviriaInstallDirectoryInfo installInfo, IRegistryEx regMgr, System.Action OnFailure)
        {
            helper.TraceMessage("Scanning for Lanviria data directory attributes....");
            var msg = new StringBuilder();

            if (subType.IsAccountantSuite)
            {
                //First attempt to identify the data directory from the executable location
                //Standard ktime_proapp.exe path is <lanviria dir>\program\ktime_proapp.exe
                //Called the first time for 64bit registry, and called conditionally again if we need to check 32bit registry
                var dataPathRegEntry = LanviriaGlobal.OldStyleInstallation.OLD_STYLE_REG_DATAPATH_1;
                // The second registry key is tried from inside this call's failure callback, so it
                // runs only when the first key gives nothing.
                FindParentDirectoryFromIRegPathItem(msg, dataPathRegEntry, subType.ProductName, "Data directory",
                        (dir) =>
                            {
                                var exeDir = new DirectoryInfo(dir);
                                // The registry value names a folder that must exist, and its
                                // parent becomes DataDir, for example D:\Books\data gives
                                // D:\Books.
                                installInfo.DataDir = exeDir.Parent.FullName;//Data directory registry path will give us the folder that contains the data folder
                            },
                        () =>
                            {
                                // This also runs when the success callback above throws, because
                                // FindParentDirectoryFromIRegPathItem turns exceptions inside its
                                // try into a failure callback.
                                dataPathRegEntry = LanviriaGlobal.OldStyleInstallation.OLD_STYLE_REG_DATAPATH_2;
                                FindParentDirectoryFromIRegPathItem(msg, dataPathRegEntry, subType.ProductName, "Data directory",
                                        (dir) =>
                                            {
                                                var exeDir = new DirectoryInfo(dir);
                                                installInfo.DataDir = exeDir.Parent.FullName;
                                            },
                                        () =>
                                            {
                                                helper.TraceMessage("Failed to find valid data directory. Resetting install and data directories to default values.");
                                                // Reached only when both registry keys have failed.
                                                OnFailure();
                                            });
                            });
            }
            else if (subType.IsPayroll)
            {
                // The "DataPath" ini value is a path whose existing parent folder becomes DataDir.
                FindParentDirectoryFromPayrollIniFile("DataPath", "Data directory", msg,
                        (parentDir) =>
                            {
                                installInfo.DataDir = parentDir.FullName;
                            },
                        (m) =>
                            {
                                helper.TraceMessage("Failed to find valid data directory. Resetting install and data directories to default values.");
                                // The ini helper calls this once, after the parse, lookup or
                                // existence check has failed.
                                OnFailure();
                            }
                        );
            }
            else if (subType.IsCompac)
            {
            }


            // The collected messages are traced after any OnFailure call, so a reset to the
            // defaults appears in the trace before these details.
            helper.TraceMessage(msg.ToString());
        }




        //Handles figuring out a directory from a registry path item and returning that to the top
        //caller
        private static void FindParentDirectoryFromIRegPathItem(System.Text.StringBuilder msg, IRegPathItem regPathToValue, string productName, string dirLabel, Action<string> OnSuccess, Action OnFailure)
        {
            // Each outcome ends in OnSuccess with the trimmed, existing directory path or in
            // OnFailure. Any exception inside the try, including one thrown by OnSuccess, is
            // logged with its details and then turned into OnFailure.
            try
            {
                var pathFound = regPathToValue.DoesRegistryValueExist();
                if (pathFound)
                {
                    // Whitespace is trimmed and the value goes through TrimTrailingSlash before
                    // validation and the existence check.
                    var path = regPathToValue.GetRegistryValueString().Trim().TrimTrailingSlash();
                    var validPathErrors = new StringBuilder();
                    var validInstallPath = false;
                    PathsEx.ValidatePath(path, validPathErrors, ref validInstallPath);
                    if (validInstallPath)
                    {
                        var dirInstalled = System.IO.Directory.Exists(path);
                        if (dirInstalled)
                        {
                            // The success line is appended only after the callback returns; if the
                            // callback throws, the catch logs a failure instead.
                            OnSuccess(path);

                            msg.AppendFormat("{0} {1} [{2}] exists from [{3}].", productName, dirLabel, path, regPathToValue).AppendLine();
                        }
                        else
                        {
                            msg.AppendFormat("The physical folder indicated by registry [{0}] entry is missing [{1}]", regPathToValue, path).AppendLine();

                            // A well-formed path to a folder that is not there counts as a
                            // failure, like a missing registry value.
                            OnFailure();
                        }
                    }
                    else
                    {
                        //Bad file dir location.
                        msg.AppendFormat("{0} {1} path registry entry [{2}] is invalid from [{3}].", productName, dirLabel, path, regPathToValue).AppendLine()
                           .AppendLine(validPathErrors.ToString()).AppendLine();

                        // The ValidatePath reasons are added to msg before the failure callback
                        // runs.
                        OnFailure();
                    }
                }
                else
                {
                    // A missing registry value is not treated as an error; it simply leads to the
                    // failure callback.
                    msg.AppendFormat("Unable to locate {0} registry entry [{1}]", dirLabel, regPathToValue).AppendLine();

                    OnFailure();
                }
            }
            catch (Exception ex)
            {
                msg.AppendFormat("Unable to determine {0} {1} path from registry entry [{2}]", productName, dirLabel, regPathToValue).AppendLine()
                   .AppendLine(ExceptionToDetailsHelper.ExceptionToDetailsString(ex)).AppendLine();

                // Called from the catch, so an exception thrown by OnFailure itself leaves this
                // method.
                OnFailure();
            }
        }//End of FindParentDirectoryFromIRegPathItem()


        /// <summary>
        /// Places data under "Lanviria Data" inside the install directory.
        /// </summary>
        private static void SetDefaultDataDirForKnownInstallDirectory(ILanviriaInstallDirectoryInfo installInfo, System.Text.StringBuilder msg)
        {
            // An install directory of C:\Lanviria gives the data directory C:\Lanviria\Lanviria
            // Data.
            installInfo.DataDir = Path.Combine(installInfo.InstallDir, "Lanviria Data");
            msg.AppendFormat("Defaulting data directory to [{0}]", installInfo.DataDir).AppendLine();
        }



        /// <summary>
        /// Reads the ini file through ReadWindowsIniFile, which also receives msg. It takes the
        /// iniFieldName entry in the [Controls] section as a path and passes that path's existing
        /// parent folder to OnSuccess. Every other outcome, including a caught exception, leaves
        /// found false and ends with a single OnFailureToFind call.
        /// </summary>
        private static void FindParentDirectoryFromPayrollIniFile(string iniFieldName, string parentDirLabel, System.Text.StringBuilder msg, Action<DirectoryInfo> OnSuccess, Action<StringBuilder> OnFailureToFind)
        {
            var found = false;

            msg.AppendFormat("Payroll installation {0} detection in progress....", parentDirLabel).AppendLine();
            msg.AppendFormat("Scanning for Payroll ini file [{0}]....", "Lanviria Payroll.ini");

            // Anything other than IsChecked.Yes skips the whole lookup and goes straight to the
            // failure callback.
            var parsedResults = LanviriaIniFileData.ReadWindowsIniFile(msg);

            //Only attempt to search once we have found an ini file
            if (IsChecked.Yes == parsedResults.IsOK)
            {
                try
                {
                    var sectionName = "Controls";
                    var fieldName = iniFieldName;

                    msg.AppendFormat("Loaded ini file...scanning for ini file Section [{0}]", sectionName).AppendLine();

                    var foundDir = false;
                    // The section and the key are checked first, so each kind of missing data gets
                    // its own line in msg instead of an exception.
                    if (parsedResults.IniData.Sections.ContainsSection(sectionName))
                    {
                        msg.AppendFormat("Found ini file Section [{0}]...scanning for entry [{0}\\{1}]", sectionName, fieldName).AppendLine();

                        var sectionData = parsedResults.IniData[sectionName];
                        foundDir = sectionData.ContainsKey(fieldName);
                        if (foundDir)
                        {
                            // The value is trimmed and passed through TrimTrailingSlash. For
                            // C:\Payroll\app.exe the parent used below is C:\Payroll.
                            var exeFilePath = sectionData[fieldName].Trim().TrimTrailingSlash();
                            msg.AppendFormat("Payroll child path entry [{0}] value [{1}]", fieldName, exeFilePath).AppendLine();

                            // An empty or whitespace-only value is logged and counts as not found.
                            if (!string.IsNullOrWhiteSpace(exeFilePath))
                            {
                                //Verify the path is valid and its parent folder exists
                                var validPathErrors = new StringBuilder();
                                bool validExePath = false;
                                PathsEx.ValidatePath(exeFilePath, validPathErrors, ref validExePath);
                                if (validExePath)
                                {
                                    var exeDir = new DirectoryInfo(exeFilePath);
                                    // For a root path such as C:\, Parent is null. The resulting
                                    // exception lands in the catch below and counts as not found.
                                    var parentDir = exeDir.Parent;
                                    // Refresh makes Exists read the current state of the disk
                                    // rather than a cached one.
                                    parentDir.Refresh();

                                    if (parentDir.Exists)
                                    {
                                        msg.AppendFormat("Directory [{0}] successfully detected", parentDir.FullName).AppendLine().AppendLine();
                                        
                                        OnSuccess(parentDir);

                                        // Set only after OnSuccess returns; if OnSuccess throws,
                                        // the catch runs and the failure callback follows.
                                        found = true;
                                    }
                                    else
                                    {
                                        msg.AppendFormat("Directory [{0}] not found...skipping rest of scan", parentDir.FullName).AppendLine().AppendLine();
                                    }
                                }
                                else
                                {
                                    msg.AppendFormat("{0} path ini file Payroll entry [{1}] is invalid", parentDirLabel, fieldName).AppendLine()
                                       .AppendLine(validPathErrors.ToString()).AppendLine().AppendLine();
                                }
                            }
                            else
                            {
                                msg.AppendFormat("Payroll [{0}] entry empty in Ini file...skipping scan", fieldName).AppendLine().AppendLine();
                            }
                        }
                        else
                        {
                            msg.AppendFormat("Payroll [{0}] entry not found in Ini file...skipping scan", fieldName).AppendLine().AppendLine();
                        }
                    }
                    else
                    {
                        msg.AppendFormat("[{0}] section not found in Ini file...skipping scan", sectionName).AppendLine().AppendLine();
                    }
                }
                catch (Exception ex)
                {
                    // Any exception in the lookup, including one from OnSuccess, is logged as a
                    // parse failure.
                    msg.AppendFormat("Failed to parse the file '{0}'.", parsedResults.IniFilePath).AppendLine().AppendLine(ExceptionToDetailsHelper.ExceptionToDetailsString(ex));
                    // The whole ini file is dumped into msg so the trace shows the content that
                    // failed.
                    msg.AppendLine().AppendFormat("Dumping {0}", "Lanviria Payroll.ini").AppendLine().AppendLine("======================================================================")
                        .AppendLine().AppendLine(File.ReadAllText(parsedResults.IniFilePath))
                        .AppendLine("======================================================================")
                        .AppendFormat("End of {0}", "Lanviria Payroll.ini").AppendLine();
                }
            }
            else
            {
                // This message is written when ReadWindowsIniFile did not report success.
                msg.Append("Ini file not found...skipping scan").AppendLine().AppendLine();
            }

            if (!found)
            {
                // The same msg builder is passed on, so the callback sees the full scan history.
                OnFailureToFind(msg);
            }
        }//End of FindParentDirectoryFromPayrollIniFile()

    }//End of class LanviriaInstallDetectionHelper
}//End of namespace
