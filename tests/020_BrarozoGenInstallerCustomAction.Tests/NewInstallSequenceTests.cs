/*
 * Drives one new install of the suite by calling the custom action methods in installer order
 * against a single Session, then checks the registry values and the history file they left. The
 * session's properties are the only channel between steps: the test sets properties before a call
 * and reads the chosen page back from NEXT_DIALOG or PREV_DIALOG after it. The product key under
 * HKLM and the user's exePath value are cleared first. The finally block removes the key again and
 * hands exePath back. A temporary root folder holds the logs, the install directory and the data
 * directory.
 */
using System;
using System.IO;
using Microsoft.Deployment.WindowsInstaller;
using Microsoft.Win32;
using Xunit;

namespace Brarozo.GenInstaller.CustomAction.Lanviria.Tests
{
    /// <summary>
    /// Putting this class in the xUnit collection named by ManualInstallTests.InstallerRegistry
    /// stops it running in parallel with the other classes in that collection, because this test
    /// deletes and rewrites registry keys.
    /// </summary>
    [Collection(ManualInstallTests.InstallerRegistry)]
    public class NewInstallSequenceTests
    {
        private const string BrarozoKey = @"Software\BRAROZO Lanviria";
        private const string ProductPropertiesKey = @"Software\BRAROZO Lanviria\Lanviria Accountant Suite\Properties";

        /// <summary>
        /// A new install of the Accountant Suite on a machine that has none, its custom actions called in the order
        /// the installer calls them: the flavour and registry area, the dialogs (Next from each page, Back once), the
        /// end of the dialogs and the execution to PostInstall. Each returns Success, and what they wrote is kept.
        /// </summary>
        [Fact]
        public void ANewInstallRunsFromSetFlavourAndSecureThroughTheDialogsToPostInstall()
        {
            var root = Path.Combine(Path.GetTempPath(), "020-new-" + Guid.NewGuid().ToString("N"));
            var installDir = Path.Combine(root, "Lanviria");
            var dataDir = Path.Combine(root, "Lanviria Data");
            Directory.CreateDirectory(root);
            // Passing false means no exception when the key is absent, so a clean machine and a
            // machine left over from an earlier run both start with no product key.
            Registry.LocalMachine.DeleteSubKeyTree(BrarozoKey, false);
            using (var controls = Registry.CurrentUser.CreateSubKey(ManualInstallTests.CmControlsKey))
            {
                // No old-style suite either.
                var oldExePath = controls.GetValue("exePath");
                controls.DeleteValue("exePath", false);
                try
                {
                    // INSTALLPROCESS New is the value later expected as Installation Mode and as
                    // the last history field. The release label and build number set here reappear
                    // as the middle history fields.
                    var session = new Session();
                    session["LANVIRIA_SUBTYPE_KEY"] = "KTIME_ACC";
                    session["ProductName"] = "Lanviria Accountant Suite";
                    session["INSTALLER_RELEASE_VERSION"] = "8.1.0.12";
                    session["MAJOR_VERSION"] = "8";
                    session["INSTALLER_RELEASE_TEXT_LABEL"] = "2026";
                    session["INTERNAL_BUILD_NUMBER_TEXT"] = "8120";
                    session["TRACE_LOG_FILE"] = Path.Combine(root, "Lanviria_Trace.txt");
                    session["STATUS_LOG_FILE"] = Path.Combine(root, "Lanviria_Status.txt");
                    session["USER_LOG_FILE"] = Path.Combine(root, "Lanviria_Log.txt");
                    session["SUPPORTDIR"] = root;
                    session["INSTALLPROCESS"] = "New";

                    Assert.Equal(ActionResult.Success, CA.InitialiseTraceSettings(session));
                    Assert.Equal(ActionResult.Success, CA.SetFlavourAndSecure(session));
                    Assert.Equal(ActionResult.Success, CA.PreDialogActions(session));

                    Assert.Equal("LicenseAgreementDialog", Next(session, "LicenceAgreement"));
                    session["COMPANYNAME"] = "Acme Accountants";
                    session["COMPANYREFERENCE"] = "ACME-0042";
                    Assert.Equal(ActionResult.Success, CA.CheckCustomerInfo(session));
                    Assert.Equal("Destination_Folder", Next(session, "Customer_Information_1"));
                    session["INSTALLDIR"] = installDir;
                    Assert.Equal(ActionResult.Success, CA.SimpleInstallDirCheck(session));
                    Assert.Equal("Select_Data_Files", Next(session, "Destination_Folder"));
                    // Back from Select_Data_Files must name Destination_Folder as the previous
                    // page, and Next from there must again lead to Select_Data_Files, so going
                    // back once and forward again lands on the same page.
                    session["CURRENT_DIALOG"] = "Select_Data_Files";
                    Assert.Equal(ActionResult.Success, CA.GetPrevDialog(session));
                    Assert.Equal("Destination_Folder", session["PREV_DIALOG"]);
                    Assert.Equal("Select_Data_Files", Next(session, "Destination_Folder"));
                    session["DATABASEDIR"] = dataDir;
                    Assert.Equal(ActionResult.Success, CA.PrepareForInstallation(session));
                    Assert.Equal("Execution_Point_2", Next(session, "Select_Data_Files"));

                    session["CURRENT_DIALOG"] = "Execution_Point_2";
                    Assert.Equal(ActionResult.Success, CA.EndOfUISequence(session));
                    Assert.Equal(ActionResult.Success, CA.StartOfExecution(session));
                    Assert.Equal(ActionResult.Success, CA.PostInstall(session));

                    using (var properties = Registry.LocalMachine.OpenSubKey(ProductPropertiesKey))
                    {
                        Assert.Equal("New", properties.GetValue("Installation Mode"));
                        Assert.Equal(dataDir, properties.GetValue("Data Directory"));
                        // Registry.GetValue takes a full path starting with the hive name and
                        // returns the null default when the Z_Active subkey or value is missing,
                        // which fails the equality.
                        Assert.Equal("ACME-0042", Registry.GetValue(Registry.LocalMachine.Name + @"\" + ProductPropertiesKey + @"\Z_Active", "Company Reference", null));
                    }
                    // The history file sits in the Logs folder under the install directory. The
                    // expected row joins product name, release label, build number and install
                    // process with pipes.
                    var history = File.ReadAllText(Path.Combine(installDir, "Logs", "InstallHistory.txt"));
                    Assert.Contains("| Lanviria Accountant Suite | 2026 | 8120 | New |", history);
                }
                finally
                {
                    // Cleanup runs even when an assertion fails: the saved exePath value goes to
                    // ManualInstallTests.Restore, the product key tree is deleted again, and the
                    // temp root is removed with its contents.
                    ManualInstallTests.Restore(controls, "exePath", oldExePath);
                    Registry.LocalMachine.DeleteSubKeyTree(BrarozoKey, false);
                    Directory.Delete(root, true);
                }
            }
        }

        /// <summary>
        /// Next on a page: the installer names the page it leaves and shows the page the action chose.
        /// </summary>
        private static string Next(Session session, string currentDialog)
        {
            session["CURRENT_DIALOG"] = currentDialog;
            Assert.Equal(ActionResult.Success, CA.GetNextDialog(session));
            return session["NEXT_DIALOG"];
        }
    }
}
