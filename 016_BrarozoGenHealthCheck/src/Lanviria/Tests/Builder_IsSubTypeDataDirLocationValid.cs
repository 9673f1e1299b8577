/*
 * Health-check test that decides whether the install's data directory is usable. The handler reads
 * the data directory from the active install's user config and checks the recycle bin. It then
 * looks for a drive-letter path whose drive the current process cannot see; in that case it runs a
 * drive lister as a standard user, reads the XML drive list it writes, and tries to re-map the
 * letter to the UNC alias found there. Later steps are gated on helper.CanContinue, so a failure
 * recorded earlier skips them, and the last step checks read/write access before reporting
 * success.
 */
namespace Brarozo.GenHealthCheck.Lanviria.Tests
{
    using System;
    using System.IO;
    using System.Text;
    using System.Xml.Linq;
    using System.ComponentModel.Composition;
    using System.Text.RegularExpressions;
    using System.Linq;

    using Brarozo.GenHealthCheck.Core.Errors;
    using Brarozo.GenHealthCheck.SingleTests;
    using Brarozo.IfxLite;

    using Brarozo.Generic.Common.DelayedFile;
    using Brarozo.Lanviria.HistoryUtils;
    using Brarozo.IfxLite.DiskDriveInfo;
    using Brarozo.IfxLite.Uac;



    /// <summary>
    /// Exported for composition as a test builder; NonShared gives each import its own instance,
    /// and so its own handler subscription.
    /// </summary>
    [Export(typeof(ITestBuilder))]
    [PartCreationPolicy(CreationPolicy.NonShared)]
    [ExportTestId(TestName = "TEST_GEN_IS_LANVIRIA_DATA_DIR_LOCATION_VALID")]
    internal class Builder_IsSubTypeDataDirLocationValid : TestBuilder, ITestBuilder
    {
        /// <summary>
        /// Result of the drive check: DriveRoot is set only for paths that start with a drive
        /// letter and stays null otherwise, and UncAlias is filled in later from the drive list.
        /// </summary>
        internal class MappedDriveInfo
        {
            public MappedDriveInfo(string dataDir)
            {
                IsMissingMappedDrive = false;
                DataDir = dataDir;
                UncAlias = string.Empty;
            }
            public bool IsMissingMappedDrive { get; set; }
            public string DataDir { get; set; }
            public string DriveRoot { get; set; }
            public string UncAlias { get; set; }
        }

        /// <summary>
        /// Matches any path that begins with a letter and a colon, in either case, e.g. "d:\Data"
        /// or "D:"; it does not require a backslash after the colon.
        /// </summary>
        private readonly Regex DRIVE_LETER_START_PATTERN =
            new Regex("^[A-Z]\\:.*$",
                RegexOptions.IgnoreCase | RegexOptions.Compiled | RegexOptions.Singleline);

        [ImportingConstructor]
        public Builder_IsSubTypeDataDirLocationValid(IGenHealthCheckModel model)
            : base(model, new TEST_GEN_IS_LANVIRIA_DATA_DIR_LOCATION_VALID_INFO())
        {
            // Binds this builder's check to the test run's execute event, so the check runs when
            // the run fires it rather than when the builder is constructed.
            this.Test.CurrentTestRun.ExecuteTestHandler += new EventHandler<ExecuteTestEventArgs>(this.IsLanviriaDataDirLocationValid);
        }

        public override ITestBuilder Clone()
        {
            // The clone goes through the constructor, so it subscribes its own handler on its own
            // test.
            return (new Builder_IsSubTypeDataDirLocationValid(this.Model));
        }
        /// <summary>
        /// Checks that the data directory location is valid, attempting to restore a missing mapped drive
        /// </summary>
        public void IsLanviriaDataDirLocationValid(object sender, ExecuteTestEventArgs e)
        {
            SafeTestActionWithoutRegistry (
                "IsLanviriaDataDirLocationValid",
                e,
                (helper) =>
                {
                    //***START WITH some standard background work***
                    helper.SetInProgress();

                    var userConfig = this.Model.ActiveInstall.UserConfigFile as ILanviriaUserConfigFile;
                    bool isNewOrUpgradeInstall = (this.Model.ActiveInstall.InstallTypeAction == InstallType.New);
                    string dataDir = userConfig.DataDir;
                    string dataDirFriendlyName = @"Installer Data directory";

                    this.IsDirectoryInRecycleBin(helper, dataDir, dataDirFriendlyName);



                    // Stays null when an earlier step stopped the test; the && in the next check
                    // tests CanContinue first and short-circuits before mdi is read.
                    MappedDriveInfo mdi = null;

                    if (helper.CanContinue)
                    {
                        mdi = IsDataDriveMappedAndMissing(helper, dataDir);
                    }
                    if (helper.CanContinue && mdi.IsMissingMappedDrive)
                    {
                        bool continueWithRepair = false;
                        // Returns an empty string when launching the lister failed, but still
                        // returns the path when waiting for the file failed, which is why
                        // File.Exists is checked below.
                        string generatedDriveFileName = AttemptToLocateMappedDataDriveAsStandardUser(helper, dataDir);
                        if (helper.CanContinue && !string.IsNullOrEmpty(generatedDriveFileName))
                        {
                            if (File.Exists(generatedDriveFileName))
                            {
                                helper.TraceMessage("Loading newly generated drive list [{0}]", generatedDriveFileName);
                                helper.TraceMessage("");

                                string generatedDriveFileContent = File.ReadAllText(generatedDriveFileName);
                                helper.TraceMessage(generatedDriveFileContent);
                                helper.TraceMessage("");

                                try
                                {
                                    var xDoc = XDocument.Parse(generatedDriveFileContent);

                                    // Picks the first drive element whose root_dir attribute
                                    // equals the missing root ignoring case, so "d:\" in the list
                                    // matches a DriveRoot of "D:\"; an element without the
                                    // attribute compares as an empty string and never matches a
                                    // set root.
                                    var xDriveForMappedDrive =
                                        xDoc.Root.Descendants("drive").Where(
                                        d => string.Equals(mdi.DriveRoot, d.ReadStringAttributeOrDefault("root_dir", ""), StringComparison.OrdinalIgnoreCase)
                                        ).FirstOrDefault();

                                    if (xDriveForMappedDrive != null)
                                    {
                                        helper.TraceMessage("Mapped Drive letter [{0}] found in non-elevated drive scan list ** OK **", mdi.DriveRoot);
                                        mdi.UncAlias = xDriveForMappedDrive.ReadStringAttributeOrDefault("unc_alias", "");
                                        // An empty unc_alias means the standard user sees the
                                        // letter but there is nothing to re-map it to, so no
                                        // repair is tried.
                                        if (!string.IsNullOrEmpty(mdi.UncAlias))
                                        {
                                            continueWithRepair = MapMissingDriveToUncAlias(helper, mdi);
                                        }
                                        else
                                        {
                                            helper.TraceMessage("Mapped Drive letter [{0}] did not successfully resolve to a UNC path.", mdi.DriveRoot);
                                        }
                                    }
                                    else
                                    {
                                        helper.TraceMessage("Mapped Drive letter [{0}] not found in non-elevated drive scan list", mdi.DriveRoot);
                                    }


                                }
                                catch (Exception ex)
                                {
                                    // A malformed or empty list lands here; the error is only
                                    // traced and continueWithRepair stays false, so the test fails
                                    // below.
                                    StringBuilder sb = new StringBuilder();
                                    sb.AppendFormat("Failed to parse drive list file [{0}]", generatedDriveFileName)
                                        .AppendLine()
                                        .AppendLine(ex.ExceptionToDetailsString(true));
                                    helper.TraceMessage(sb.ToString());
                                }

                            }
                            else
                            {
                                helper.TraceMessage("Failed to generated new drive list file as non-elevated user [{0}]", generatedDriveFileName);
                            }
                        }

                        // Every path except a successful re-map ends here, failing the test with
                        // the parent-directory-missing code.
                        if (!continueWithRepair)
                        {
                            //go finally, fail the test
                            helper.TraceMessage(InfoClass.Texts[ERR_CODE_PARENT_DIR_NOT_EXISTS], dataDirFriendlyName, dataDir);
                            helper.SetFinalStatusFailed(ERR_CODE_PARENT_DIR_NOT_EXISTS, InfoClass.Texts[ERR_CODE_PARENT_DIR_NOT_EXISTS], dataDirFriendlyName, dataDir);
                        }
                    }

                    if (helper.CanContinue)
                    {
                        helper.TraceMessage("");
                        helper.TraceMessage("");
                        // Passes the run's trace log so the drive scan is recorded alongside this
                        // test's messages.
                        Model.TestFrwx.PcInfo.ScanDrivesSimple(Test.CurrentTestRun.TraceLog);
                        helper.TraceMessage("");
                    }

                    if (helper.CanContinue)
                    {
                        bool isExistingDirectory = false;
                        try
                        {
                            // Any exception from the existence check is treated as the directory
                            // not existing.
                            isExistingDirectory = Directory.Exists(dataDir);
                        }
                        catch (Exception)
                        {
                        }

                        // For a new install whose directory is not there yet, access is checked on
                        // a sibling path built by appending a fixed suffix to dataDir, e.g.
                        // "D:\Data" becomes "D:\Data_xPIHCx45180"; otherwise the directory itself
                        // is checked.
                        if (isNewOrUpgradeInstall && !isExistingDirectory)
                        {
                            //make sure we have write privs at the higher level
                            var randomSubDirectory = string.Format("{0}_xPIHCx45180", dataDir);
                            base.DoesDirectoryHaveReadWriteAccess(helper, randomSubDirectory, dataDirFriendlyName, true);
                        }
                        else
                        {
                            base.DoesDirectoryHaveReadWriteAccess(helper, dataDir, dataDirFriendlyName, false);
                        }
                    }

                    if (helper.CanContinue)
                    {
                        helper.TraceMessage("The {0} location is valid [{1}]", dataDirFriendlyName, dataDir);
                        helper.SetFinalStatusOK();
                    }

            //***NOW FINISH with standard background work***
        }, Model.IsInUIMode);
        }

        internal bool MapMissingDriveToUncAlias(ITestHelper helper, MappedDriveInfo mdi)
        {
            helper.TraceMessage("Mapping missing drive [{0}] to UNC path [{1}]", mdi.DriveRoot, mdi.UncAlias);
            var outputFromNetUseCommand = new StringBuilder();
            // The command output is gathered into the builder and traced only when mapping fails.
            bool success = DiskDriveHelperFactory.Helper.Mapper.MapDriveToUncPath(mdi.DriveRoot, mdi.UncAlias, outputFromNetUseCommand);
            if (!success)
            {
                helper.TraceMessage("Failed to map missing drive [{0}] to UNC path [{1}]", mdi.DriveRoot, mdi.UncAlias);
                helper.TraceMessage("");
                helper.TraceMessage(outputFromNetUseCommand.ToString());
                helper.TraceMessage("");
            }
            return success;
        }

        /// <summary>
        /// Flags the drive as missing only when dataDir starts with a drive letter and
        /// GetDriveFromPath returns null; paths without a drive letter, such as UNC shares, are
        /// reported OK with IsMissingMappedDrive left false.
        /// </summary>
        internal MappedDriveInfo IsDataDriveMappedAndMissing(ITestHelper helper, string dataDir)
        {
            //Start by assuming we have a non-rooted path and everything is ok
            var sb = new StringBuilder("Is Data drive mapped...");
            var mdi = new MappedDriveInfo(dataDir);
            // The drive root is the first three characters, e.g. "D:\Data\Lanviria" gives "D:\",
            // while a bare "D:" gets a backslash appended to become "D:\".
            if (DRIVE_LETER_START_PATTERN.IsMatch(dataDir))
            {
                //following not always required but
                //we can easily parse out the drive root if we need it
                mdi.DriveRoot = dataDir.Length >= 3 ? dataDir.Substring(0, 3) : dataDir + "\\";

                //do we have a rooted path ?
                //Have we got an actual drive ?
                var drive = GetDriveFromPath(dataDir);
                if (drive == null)
                {
                    mdi.IsMissingMappedDrive = true;
                    sb.Append("Rooted drive not detected. ** Extended Scanning Required **");
                }
                else
                {
                    sb.Append("Rooted drive detected. ** OK **");
                }
            }
            else
            {
                sb.Append("Non-rooted path detected. ** OK **");
            }
            helper.TraceMessage(sb.ToString());
            return mdi;
        }

        /// <summary>
        /// With UAC an elevated process may not see drive letters that were mapped
        /// under a different security context.
        /// 
        /// This method will generate a list of visible drives as a NON-ELEVATED user.
        /// To do this it launches a drive lister process as a standard user and waits for its output file.
        /// </summary>
        /// <param name="helper">Our normal test helper. self explanatory really</param>
        /// <param name="dataDir">The diectory we should use when looking for a mapped drive</param>
        internal string AttemptToLocateMappedDataDriveAsStandardUser(ITestHelper helper, string dataDir)
        {
            // The lister executable is expected beside this assembly, and its output file and
            // working directory use the same folder.
            var tempGenDir = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location);
            var launchExeName = Path.Combine(tempGenDir, "PIHCDriveLister.exe");
            var outFile = Path.Combine(tempGenDir, "DriveList.xml");
            // Wraps the path in quotes so a folder with spaces reaches the lister as a single
            // -outfile value.
            var options = new StringBuilder("-outfile=");
            options.Append('"')
                .Append(outFile)
                .Append('"');
            bool success = true;
            try
            {
                // Deleting the previous list first keeps a stale file from being taken as this
                // run's output by the watcher below.
                if (File.Exists(outFile))
                {
                    helper.TraceMessage("Removing old drive list file [{0}]", outFile);
                    File.Delete(outFile);
                }
                helper.TraceMessage("Scanning for drives as non-elevated user...");
                // The process handle is disposed straight away without waiting for exit;
                // completion is detected by watching for the output file instead.
                using (System.Diagnostics.Process pstart = Brarozo.IfxLite.Uac.Uac.CreateProcessAsStandardUser(
                   launchExeName, options.ToString(), tempGenDir))
                {
                }
            }
            catch (Exception ex)
            {
                var sb = new StringBuilder();
                sb.AppendLine("Failed to scan for drives as a non-elevated user")
                    .AppendLine(ex.ExceptionToDetailsString(true));
                helper.TraceMessage(sb.ToString());
                // Clearing outFile gives the caller the empty-string signal for a failed launch.
                outFile = string.Empty;
                success = false;
            }
            //This is what we will return from this method
            //if we timed out (or failed) then our out file will be empty
            //and it will be up to the rest of our code to recover and finish with
            //a meaningful error message
            if (success)
            {
                IDelayedFileExistanceWatcher fileWatcher = DelayedFileReaderFactory.FileWatcher;
                // Waits for the lister to create the file; if it never appears, success turns
                // false and the path is returned unchanged, left to the caller's File.Exists
                // check.
                success = fileWatcher.WatchForFileToBeCreated(helper, outFile, "drive list", 500, 30);
            }
            if (success)
            {
                // Once the file exists, the value returned by WaitForActiveFile replaces outFile
                // as the method's result.
                IDelayedFileReader ifr = DelayedFileReaderFactory.FileReader;
                IDelayedFileReadWaiter ifrw = DelayedFileReaderFactory.FileReadWaiter;
                //ok if this goes wrong we'll return an empty string which
                //will tell the calling methods that we didn't succeed
                outFile = ifrw.WaitForActiveFile(helper, ifr, outFile, "drive list", false, 30);
            }
            return outFile;
        }




    }
}
