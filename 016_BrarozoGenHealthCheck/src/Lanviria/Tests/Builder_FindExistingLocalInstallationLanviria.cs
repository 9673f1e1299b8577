/*
 * Supplies the exported test that detects an existing local Lanviria installation and copies what
 * it finds into the active user configuration. The constructor attaches FindExistingInstallations
 * to the current test run, and AddParameters must store PRODUCT_NAME before that handler runs. The
 * handler runs detection, writes the directories and version into the model, checks the found
 * version against the installer's supported range, and sets a pass or fail status.
 * PrepForNewInstall separately fills a DetectedStateInfo with the default directories.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition.Hosting;
using Brarozo.Generic;
using Brarozo.Generic.Model;
using Brarozo.GenHealthCheck.Core;
using Brarozo.GenHealthCheck.Lanviria;
using Brarozo.GenHealthCheck.Lanviria.Model;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.IfxLite;
using Brarozo.Lanviria;
using Brarozo.Lanviria.Detection;
using Microsoft.Win32;

namespace Brarozo.GenHealthCheck.Lanviria.Tests
{
    /// <summary>
    /// This is the logic class for all PIHC local installation directory scanning functions
    /// </summary>
    [System.ComponentModel.Composition.Export(typeof(ITestBuilder)),
     System.ComponentModel.Composition.PartCreationPolicy(System.ComponentModel.Composition.CreationPolicy.NonShared),
     ExportTestId(TestName = "TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA")]
    internal class Builder_FindExistingLocalInstallationLanviria: TestBuilder, IHas1Parameter
    {
        /// <summary>
        /// Each new instance, including one made by Clone, subscribes its own
        /// FindExistingInstallations to the current test run.
        /// </summary>
        [System.ComponentModel.Composition.ImportingConstructor]
        public Builder_FindExistingLocalInstallationLanviria(IGenHealthCheckModel model): base(model, new TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA_INFO())
        {
            Test.CurrentTestRun.ExecuteTestHandler += FindExistingInstallations;
        }

       
        public override ITestBuilder Clone()
        {
            return new Builder_FindExistingLocalInstallationLanviria(Model);
        }

        /// <summary>
        /// This is the method parameter that passes the product name to the method
        /// </summary>
        /// <param name="productName">The name of the product being installed</param>
        /// <returns></returns>
        public ITestBuilder AddParameters(string productName)
        {
            // The handler reads this value back through helper.Parameters["PRODUCT_NAME"], so the
            // key must match exactly; the same name is also appended to DescriptionArgs.
            AddParameter("PRODUCT_NAME", productName);
            DescriptionArgs.AddRange(new object[] { productName });
            return this;
        }


        internal string IniFileName { get; set; }

        internal string ProductName { get; set; }

        /// <summary>
        /// The function used to do a set of directory and file tests within a given directory for the currently installed product
        /// </summary>
        /// <param name="sender">Object used by default in firing event</param>
        /// <param name="e">The event args object that is also sent to firing functions warehousing cancellation flags</param>
        public void FindExistingInstallations(object sender, ExecuteTestEventArgs e)
        {
            // The whole body runs inside SafeTestAction under this name, with Model.IsInUIMode
            // passed as the final argument.
            SafeTestAction("FindExistingInstallations_Lanviria", e, (helper) =>
            {
                helper.SetInProgress();
                LanviriaExtension.SetProductKeyFromModel(Model);
                ProductName = helper.Parameters["PRODUCT_NAME"];
                
                Version installedVersion = new Version(0, 0, 0, 0);
                ILanviriaInstallerSubType subType = Model.ToLanviriaInstallerSubTypeFromModel();
                // The empty DetectedStateInfo is handed to PcInfo before FindExistingInstallation
                // fills in its detected state and active directory.
                DetectedStateInfo dirDataMgr = new DetectedStateInfo();
                Model.TestFrwx.PcInfo.SetDetectedStateData(dirDataMgr);
                DirectoriesFromSession dirData = new DirectoriesFromSession();
                LanviriaInstallDetectionHelper.FindExistingInstallation(helper, subType, dirDataMgr, dirData);
                LanviriaUserConfigFile userConfig = null;
                // The detected state is copied into the active install before any branch below
                // reads it from dirDataMgr.
                Model.ActiveInstall.InstallTypeAction = dirDataMgr.DetectedState;
                // The cast yields null if the active config file is not a Lanviria one, and the
                // assignments below then throw.
                userConfig = Model.ActiveInstall.UserConfigFile as LanviriaUserConfigFile;
                // The install dir, data dir and version of the detected active directory overwrite
                // the values already held in the user config.
                ILanviriaInstallDirectoryInfo kdirInfo = dirDataMgr.ActiveDirectory.ToLanviriaInstallDirectoryInfo();
                userConfig.InstallDir = kdirInfo.InstallDir;
                userConfig.DataDir = kdirInfo.DataDir;
                userConfig.CurrentVersion = kdirInfo.CurrentVersion;
                // CurrentVersionAsText is only refreshed when a version was found; otherwise it
                // keeps whatever value it already had.
                if (!userConfig.CurrentVersion.IsNullOrEmptyVersion())
                {
                    userConfig.CurrentVersionAsText = userConfig.CurrentVersion.ToVBVersion().AsText(true);
                }
                helper.TraceMessage(" ");
                // New_Install_Detected is handled as an update over an existing install, and only
                // this branch checks versions.
                if (dirDataMgr.DetectedState == DetectedStateType.New_Install_Detected)
                {
                    helper.TraceMessage("This is an update install [{0}]", subType.ProductName);
                    helper.TraceMessage(" ");
                    helper.TraceMessage("Using install directory: \t[{0}]", userConfig.InstallDir);
                    helper.TraceMessage("Using data directory:    \t[{0}]", userConfig.DataDir);
                    if (!userConfig.CurrentVersion.IsNullOrEmptyVersion())
                    {
                        helper.TraceMessage("Current Version:         \t[{0}]", userConfig.CurrentVersionAsText);
                        Version curVer = userConfig.CurrentVersion.ToVBVersion();
                        Version installerVer = Model.InstallerInfo.InstallerVersion.ToVBVersion();
                        Version minVer = Model.InstallerInfo.MinSupportedVersion.ToVBVersion();
                        // Versions are compared after ToVBVersion. For example, with current 5.2
                        // and installer 5.1 the test fails as too high; with current 3.9,
                        // installer 5.1 and minimum 4.0 it fails as too low. A current version
                        // equal to either bound passes, and the too-high check is made first.
                        if (curVer > installerVer)
                        {
                            helper.TraceMessage(" ");
                            helper.TraceMessage("Installer Version:       \t[{0}]", installerVer.AsText(true));
                            helper.TraceMessage("*** Installer Version Too Low ***");
                            helper.SetFinalStatusFailed(TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA_INFO.INVALID_DIR_VER_TOO_HIGH,
                                InfoClass.Texts[TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA_INFO.INVALID_DIR_VER_TOO_HIGH], subType.ProductName,
                                curVer.AsText(true),
                                installerVer.AsText(true),
                                helper.Model.InstallerInfo.Flavour.DownloadsUrl);
                        }
                        else if (curVer < minVer)
                        {
                            helper.TraceMessage(" ");
                            helper.TraceMessage("Minimum Supported Version:       \t[{0}]", minVer.AsText(true));
                            helper.TraceMessage("*** Current Version Too Low ***");
                            helper.SetFinalStatusFailed(TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA_INFO.INVALID_DIR_VER_TOO_LOW,
                                InfoClass.Texts[TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA_INFO.INVALID_DIR_VER_TOO_LOW], subType.ProductName,
                                curVer.AsText(true),
                                installerVer.AsText(true),
                                minVer.AsText(true),
                                helper.Model.InstallerInfo.Flavour.DownloadsUrl);
                        }
                    }
                    else
                    {
                        helper.TraceMessage("Current Version:         \t[{0}]", "Version not determined");
                    }
                    // The non-trial reference is written whenever an update is detected, even when
                    // a version check above has already failed.
                    userConfig.CustomerReference = PIHCUniversalConstants.Defaults.NON_TRIAL_REF;
                }
                else if (dirDataMgr.DetectedState == DetectedStateType.New_Install_NOT_Detected)
                {
                    helper.TraceMessage("This is a new install [{0}]", subType.ProductName);
                    helper.TraceMessage(" ");
                    helper.TraceMessage("No previous installation found in the registry");
                    // CanCleanInstall decides whether a fresh install is allowed: if it is, the
                    // defaults already in the user config are only traced; if not, the installer
                    // is handled as a patch and the test fails with IS_PATCH.
                    bool refreshSubType = Model.InstallerInfo.CanCleanInstall;
                    if (refreshSubType)
                    {
                        helper.TraceMessage("Using default install directory: \t[{0}]", userConfig.InstallDir);
                        helper.TraceMessage("Using default data directory:    \t[{0}]", userConfig.DataDir);
                    }
                    else
                    {
                        Version minVer = Model.InstallerInfo.MinSupportedVersion.ToVBVersion();
                        string miniMiniVer = string.Format("{0}.{1}", minVer.Major, minVer.Minor);
                        helper.SetFinalStatusFailed(TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA_INFO.IS_PATCH, 
                            InfoClass.Texts[TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA_INFO.IS_PATCH],
                            helper.Model.InstallerInfo.Flavour.DownloadsUrl);
                    }
                }
                // The OK status is set only when helper.CanContinue is true at this point;
                // detected states that neither branch handles also reach this check.
                if (helper.CanContinue)
                {
                    helper.SetFinalStatusOK();
                }
            }, Model.IsInUIMode);
        }

        /// <summary>
        /// Holds a company name and a customer reference, both starting as empty strings rather
        /// than null.
        /// </summary>
        private class TempCustomerDetails
        {
            public string CompanyName { get; set; }
            public string CustomerRef { get; set; }

            public TempCustomerDetails()
            {
                CompanyName = string.Empty;
                CustomerRef = string.Empty;
            }
        }

        public const int INSTALL_DIR = 0;
        public const int DATA_DIR = 1;

        /// <summary>
        /// Marks dirDataMgr with the given state, cast from int to DetectedStateType, and makes a
        /// new directory entry built from the DefaultDirs install and data directories the active
        /// one.
        /// </summary>
        public static void PrepForNewInstall(ITestHelper helper, DetectedStateInfo dirDataMgr, TestInfoBase infoClass, int detectedState)
        {
            DefaultDirs defDirs = new DefaultDirs();
                    dirDataMgr.DetectedState = (DetectedStateType) detectedState;
                    var newDir = new LanviriaInstallDirectoryInfo(defDirs.InstallDir, false);
                    dirDataMgr.ActiveDirectory = newDir; 
                    newDir.DataDir = defDirs.DataDir;
                    // The new active directory is also appended to TestedDirectories, so that list
                    // includes the default entry as well.
                    dirDataMgr.TestedDirectories.Add(dirDataMgr.ActiveDirectory);
        }


    }
}
