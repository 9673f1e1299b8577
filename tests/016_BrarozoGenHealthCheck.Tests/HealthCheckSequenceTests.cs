/*
 * Runs the whole health-check sequence without its window, as the wizard runs it, once for a new
 * machine and once as an upgrade of an old installation, and then checks the installer config file
 * it writes. Compose builds the MEF container with the command-line provider swapped for one that
 * names a temporary config file. The installer info is saved to that file before LoadModels runs.
 * Each phase and step is then initialised, TakeThePersonsPart fills in what a person would enter,
 * and every result of a step's go-next action is executed. The test changes HKLM and HKCU registry
 * values and a temporary folder, and in its finally block puts back the HKCU folder values and
 * deletes the folder.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.ComponentModel.Composition.Hosting;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using Brarozo.GenHealthCheck.Lanviria.Model;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Sequence.Steps;
using Brarozo.GenHealthCheck.XmlSchema.Common.v1_0;
using Brarozo.Generic.Flavour;
using Brarozo.Lanviria.Common.Schema;
using Caliburn.Micro;
using Microsoft.Win32;
using Xunit;

namespace Brarozo.GenHealthCheck.Lanviria.Tests
{
    public class HealthCheckSequenceTests
    {
        /// <summary>
        /// The HKCU key in which the old suite keeps its exePath and DataPath folders;
        /// ManualInstallTests holds the same path.
        /// </summary>
        private const string CmControlsKey = @"Software\VB and VBA Program Settings\CM+\Controls";

        /// <summary>
        /// The health check as the wizard runs it for the Accountant Suite's installer, which hands over its config
        /// file on the command line: the parts composed as the bootstrapper composes them (the wizard's own WPF
        /// assembly aside), the models loaded, then each phase's steps shown in turn, the person agreeing and taking
        /// the folders where asked. It runs to the summary and the installer's step, which saves the folders, the
        /// customer and the test report into that config file. A new machine is asked for the folders; an old
        /// installation (the old suite's registry folders, its database naming the customer) is an upgrade of them.
        /// </summary>
        [Theory]
        [InlineData(false)]
        [InlineData(true)]
        public void TheSequenceRunsToTheInstallerAndSavesItsReportInTheInstallersConfigFile(bool hasOldInstallation)
        {
            var root = Path.Combine(Path.GetTempPath(), "t016-seq-" + Guid.NewGuid().ToString("N"));
            var installDir = Path.Combine(root, "Lanviria");
            // For an upgrade, the data folder comes from NewDataDir, with a database naming
            // ACME-0042; for a new machine it is only a path under root, which nothing here
            // creates.
            var dataDir = hasOldInstallation ? CustomerDetailsTests.NewDataDir("ACME-0042") : Path.Combine(root, "Lanviria Data");
            var configFile = Path.Combine(root, "InstallerConfig.xml");
            // The product's HKLM tree is removed so that nothing from an earlier run looks like an
            // installation; false means a missing key does not throw.
            Registry.LocalMachine.DeleteSubKeyTree(@"Software\BRAROZO Lanviria", false);
            using (var controls = Registry.CurrentUser.CreateSubKey(CmControlsKey))
            {
                // The old suite's folders, as it keeps them.
                var folders = new[] { "exePath", "DataPath" };
                // GetValue gives null for an absent value, and the finally block uses that null to
                // delete the value instead of writing it back.
                var oldFolders = folders.Select(f => controls.GetValue(f)).ToArray();
                try
                {
                    // exePath is removed in both cases, so a new-machine run cannot find an old
                    // suite that happens to be on this machine.
                    controls.DeleteValue("exePath", false);
                    if (hasOldInstallation)
                    {
                        // CreateDirectory makes the CM+ folder and returns its DirectoryInfo, so
                        // exePath names a folder that exists, as an old installation's would.
                        controls.SetValue("exePath", Directory.CreateDirectory(Path.Combine(installDir, "CM+")).FullName);
                        controls.SetValue("DataPath", Path.Combine(dataDir, "CM+"));
                    }
                    var parts = Compose(configFile);
                    // The installer info is written into the file the command line names before
                    // LoadModels, so that the models find it there as they would find the
                    // installer's own file.
                    parts.GetExportedValue<IInstallInfoReader>().SaveInstallerInfoToFile(new LanviriaCurrentInstallerInfo
                    {
                        Flavour = FlavourInfo.FromFlavourType("KTIME_ACC"),
                        InstallerSubTypeKey = "KTIME_ACC",
                        InstallerVersion = new Version(8, 1, 0, 12),
                        MajorVersionText = "8",
                        InstallerReleaseText = "2026",
                        MinSupportedVersion = new Version(7, 0, 0, 0),
                        CanCleanInstall = true,
                        PIHCDisplayText = "Lanviria Accountant Suite 2026"
                    }, configFile);
                    var master = parts.GetExportedValue<IMasterModel>();

                    // The StringBuilder is dropped, so a failed load shows only as false.
                    Assert.True(master.LoadModels(new StringBuilder()));
                    var shown = new List<string>();
                    foreach (var phase in master.SequenceModel.Sequence.Phases)
                    {
                        // Only phases that are not yet initialised are initialised here; steps are
                        // initialised one by one below, right before each is shown.
                        if (!phase.IsInitialised)
                        {
                            phase.InitialiseItem();
                        }
                        foreach (var step in phase.Steps)
                        {
                            step.InitialiseItem();
                            shown.Add(step.Key);
                            TakeThePersonsPart(step, installDir, dataDir);
                            // CanContinue is read after the person's part is filled in; the
                            // message names the step that would stop the wizard.
                            Assert.True(step.CanContinue, step.Key + " stops the sequence");
                            // A step may return null instead of results, and that counts as none;
                            // each Caliburn.Micro result runs with a null context.
                            foreach (var result in step.ExecuteTheGoNextAction() ?? Enumerable.Empty<IResult>())
                            {
                                result.Execute(null);
                            }
                        }
                    }

                    // An upgrade takes its folders from the old suite's registry values, so it
                    // never shows the two folder steps.
                    var folderSteps = hasOldInstallation ? new string[0] : new[] { "STEP_INSTALL_DIRECTORY", "STEP_DATA_DIRECTORY" };
                    // Assert.Equal compares the two sequences item by item, so both the set of
                    // steps shown and their order are checked.
                    Assert.Equal(new[] { "STEP_WELCOME", "STEP_LICENCE_AGREEMENT", "STEP_INITIAL_SCAN", "STEP_SCAN_PC_ENVIRONMENT" }
                        .Concat(folderSteps).Concat(new[] { "STEP_INSTALL_SPECIFIC_SCAN", "STEP_FINAL_SUMMARY", "STEP_RUN_INSTALLER" }), shown);
                    var saved = XDocument.Load(configFile).Root;
                    var installer = saved.Element(XInstallerNames.INSTALLER_NODE);
                    Assert.Equal(installDir, (string)installer.Attribute(XInstallerNames.INSTALL_DIR));
                    Assert.Equal(dataDir, (string)installer.Attribute(XInstallerNames.DATA_DIR));
                    // Without an old database no customer is known, and the saved reference is
                    // expected to be "????-??".
                    Assert.Equal(hasOldInstallation ? "ACME-0042" : "????-??", (string)installer.Element(XInstallerNames.CUSTOMER_NODE).Attribute(XInstallerNames.COMPANY_REF));
                    Assert.NotNull(saved.Element(XPIHCNames.NODE_PIHC_CONFIG));
                    var tests = saved.Element(XTestReport.ROOT_NODE).Elements(XTestReport.NS + "test").ToList();
                    // All nine tests in the saved report must have status Passed.
                    Assert.Equal(9, tests.Count);
                    Assert.All(tests, t => Assert.Equal("Passed", (string)t.Attribute("status")));
                    // The drive-mapping test's trace log has to list the drive that holds the
                    // temporary root; for a root under C:\Users\…\Temp, GetPathRoot gives "C:\"
                    // and the text searched for is <drive root_dir="C:\".
                    var drives = tests.Single(t => (string)t.Attribute("id") == "TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER").Element(XTestReport.NS + "trace_log").Value;
                    Assert.Contains("<drive root_dir=\"" + Path.GetPathRoot(root) + "\"", drives);
                }
                finally
                {
                    // Each folder value gets back what it held before the test, and a value that
                    // did not exist then is deleted again.
                    for (var i = 0; i < folders.Length; i++)
                    {
                        if (oldFolders[i] == null)
                        {
                            controls.DeleteValue(folders[i], false);
                        }
                        else
                        {
                            controls.SetValue(folders[i], oldFolders[i]);
                        }
                    }
                    Directory.Delete(root, true);
                }
            }
        }

        /// <summary>
        /// The parts as the wizard's bootstrapper composes them, with the command line naming the installer's config
        /// file in place of the test host's.
        /// </summary>
        private static CompositionContainer Compose(string configFile)
        {
            // The command-line provider's contract name is found so that every part exporting it
            // can be left out of the catalog.
            var commandLine = AttributedModelServices.GetContractName(typeof(ICmdLineProvider));
            // The filter drops every part with that export; otherwise the value added below would
            // be a second export of ICmdLineProvider, and MEF throws when a single import matches
            // more than one.
            var catalog = new AggregateCatalog(
                new AssemblyCatalog(typeof(LanviriaUserConfigFile).Assembly),
                new AssemblyCatalog(typeof(IGenHealthCheckModel).Assembly)).Filter(p => p.ExportDefinitions.All(e => e.ContractName != commandLine));
            var container = new CompositionContainer(catalog);
            // ComposeExportedValue adds this instance as the only ICmdLineProvider, so the parts
            // read the test's config file path.
            container.ComposeExportedValue<ICmdLineProvider>(new InstallerCommandLine { PIHCConfigFile = configFile });
            return container;
        }

        /// <summary>
        /// A command line that carries only the installer's config file path.
        /// </summary>
        private class InstallerCommandLine : ICmdLineProvider
        {
            public string PIHCConfigFile { get; set; }
        }

        /// <summary>
        /// Each step is matched against each type in turn, and a step that matches none is left as
        /// it is; only the licence, the two folder steps and the summary ask something of a person.
        /// </summary>
        private static void TakeThePersonsPart(IStep step, string installDir, string dataDir)
        {
            var licence = step as Step_LicenceAgreement;
            if (licence != null)
            {
                licence.HasAgreedLicence = true;
            }
            var install = step as IStep_NewInstallDirectory;
            if (install != null)
            {
                install.InstallDir = installDir;
                install.HasValidSettings = true;
            }
            var data = step as IStep_NewDataDirectory;
            if (data != null)
            {
                data.DataDir = dataDir;
                data.HasValidSettings = true;
            }
            var summary = step as IStep_FinalSummary;
            if (summary != null)
            {
                summary.HasAgreedFinalScreen = true;
            }
        }
    }
}
