using System;
using System.IO;
using Microsoft.Deployment.WindowsInstaller;
using Microsoft.Win32;
using Xunit;

namespace Brarozo.GenInstaller.CustomAction.Lanviria.Tests
{
    /// <summary>
    /// The installer's custom actions as the installer calls them, on what they write to the registry and the user log.
    /// </summary>
    [Collection(ManualInstallTests.InstallerRegistry)]
    public class MaintenanceAndCancelTests
    {
        private const string BrarozoKey = @"Software\BRAROZO Lanviria";
        private const string ActiveKey = @"Software\BRAROZO Lanviria\Lanviria Accountant Suite\Properties\Z_Active";
        private const string InstallerFlagsKey = ActiveKey + @"\Installer Flags";

        /// <summary>
        /// Before the dialogs the installer's flags go to the registry for the actions that read only the registry:
        /// a repair (maintenance "Reinstall") is stored as a repair, a change (maintenance "Change") is not.
        /// </summary>
        [Theory]
        [InlineData("Reinstall", "Repair", "Yes")]
        [InlineData("Change", "Update", "No")]
        public void PreDialogActions_StoresTheRepairFlagOfTheMaintenanceChosen(string maintenance, string installProcess, string isRepair)
        {
            var root = NewRoot();
            try
            {
                var session = NewSession(root);
                session["Installed"] = "1";
                session["_IsMaintenance"] = maintenance;
                session["INSTALLPROCESS"] = installProcess;

                Assert.Equal(ActionResult.Success, CA.InitialiseTraceSettings(session));
                Assert.Equal(ActionResult.Success, CA.SetFlavourAndSecure(session));
                Assert.Equal(ActionResult.Success, CA.PreDialogActions(session));

                Assert.Equal(isRepair, Registry.GetValue(Registry.LocalMachine.Name + @"\" + InstallerFlagsKey, "Flag: Is Repair", null));
            }
            finally
            {
                Registry.LocalMachine.DeleteSubKeyTree(BrarozoKey, false);
                Directory.Delete(root, true);
            }
        }

        /// <summary>
        /// Cancel on a dialog closes the user log (made in the support folder) with its block: the run's id stands on
        /// a line of its own.
        /// </summary>
        [Fact]
        public void OnCancelPressed_ClosesTheUserLogWithTheRunIdOnItsOwnLine()
        {
            var root = NewRoot();
            try
            {
                var session = NewSession(root);
                session["INSTALLPROCESS"] = "New";

                Assert.Equal(ActionResult.Success, CA.InitialiseTraceSettings(session));
                Assert.Equal(ActionResult.Success, CA.SetFlavourAndSecure(session));
                Assert.Equal(ActionResult.Success, CA.PreDialogActions(session));
                session["CURRENT_DIALOG"] = "Destination_Folder";
                Assert.Equal(ActionResult.UserExit, CA.OnCancelPressed(session));

                var lines = File.ReadAllLines(session["USER_LOG_FILE"]);
                var runIdLine = Array.IndexOf(lines, "->- Run ID: " + session["INSTALL_ATTEMPT_GUID"]);
                Assert.True(runIdLine > 0, string.Join(Environment.NewLine, lines));
            }
            finally
            {
                Registry.LocalMachine.DeleteSubKeyTree(BrarozoKey, false);
                Directory.Delete(root, true);
            }
        }

        /// <summary>
        /// A silent install names its config file in single quotes: the file is read and the install is silent.
        /// </summary>
        [Fact]
        public void SetFlavourAndSecure_ReadsAConfigFileNamedInSingleQuotes()
        {
            var root = NewRoot();
            try
            {
                var configFile = Path.Combine(root, "Lanviria Config.xml");
                File.WriteAllText(configFile,
                    "<root xmlns=\"http://brarozo.co.uk/pihc_installer_data/lanviria/v1.0\">" +
                    "<installer install_dir=\"" + Path.Combine(root, "Lanviria") + "\" />" +
                    "<customer company_name=\"Acme Accountants\" company_reference=\"ACME-0042\" /></root>");
                var session = NewSession(root);
                session["INSTALLPROCESS"] = "New";
                session["CONFIG_XML_FILE"] = "'" + configFile + "'";

                Assert.Equal(ActionResult.Success, CA.InitialiseTraceSettings(session));
                Assert.Equal(ActionResult.Success, CA.SetFlavourAndSecure(session));

                Assert.Equal("Yes", Registry.GetValue(Registry.LocalMachine.Name + @"\" + ActiveKey, "Is Silent Install", null));
            }
            finally
            {
                Registry.LocalMachine.DeleteSubKeyTree(BrarozoKey, false);
                Directory.Delete(root, true);
            }
        }

        private static string NewRoot()
        {
            var root = Path.Combine(Path.GetTempPath(), "020-maintenance-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(root);
            Registry.LocalMachine.DeleteSubKeyTree(BrarozoKey, false);
            return root;
        }

        private static Session NewSession(string root)
        {
            var session = new Session();
            session["LANVIRIA_SUBTYPE_KEY"] = "KTIME_ACC";
            session["ProductName"] = "Lanviria Accountant Suite";
            session["INSTALLER_RELEASE_VERSION"] = "8.1.0.12";
            session["MAJOR_VERSION"] = "8";
            session["INSTALLER_RELEASE_TEXT_LABEL"] = "2026";
            session["INTERNAL_BUILD_NUMBER_TEXT"] = "8120";
            session["TRACE_LOG_FILE"] = Path.Combine(root, "Lanviria_Trace.txt");
            session["STATUS_LOG_FILE"] = Path.Combine(root, "Lanviria_Status.txt");
            session["SUPPORTDIR"] = root;
            return session;
        }
    }
}
