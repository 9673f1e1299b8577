/*
 * Runs the custom action that picks the default data folder for a manual install, against registry
 * values faked to look like an old-style Accountant Suite install. The test saves the values
 * already present, then sets exePath, DataPath and the product's subtype key. It calls the action
 * with a session that holds only log paths and the support folder, checks DATABASEDIR, and puts
 * every value back through Restore. The collection name and Restore are shared with the other
 * installer tests.
 */
using System;
using System.IO;
using Microsoft.Deployment.WindowsInstaller;
using Microsoft.Win32;
using Xunit;

namespace Brarozo.GenInstaller.CustomAction.Lanviria.Tests
{
    /// <summary>
    /// Test classes in the same xUnit collection never run in parallel, which keeps tests that
    /// write the same registry values apart.
    /// </summary>
    [Collection(InstallerRegistry)]
    public class ManualInstallTests
    {
        /// <summary>
        /// The tests that set the installer's registry values run one at a time.
        /// </summary>
        internal const string InstallerRegistry = "Installer registry";

        private const string ProductKeyKey = @"Software\BRAROZO Lanviria\Lanviria";
        internal const string CmControlsKey = @"Software\VB and VBA Program Settings\CM+\Controls";

        /// <summary>
        /// A manual install of the Accountant Suite over an old-style one (CM+\Controls in HKCU): the data folder
        /// action sets DATABASEDIR to the folder that holds the old data (the registry names its CM+ folder).
        /// </summary>
        [Fact]
        public void SetDefaultDataDirForManualInstallOnly_TakesTheOldSuitesDataFolder()
        {
            var root = Path.Combine(Path.GetTempPath(), "020-tests-" + Guid.NewGuid().ToString("N"));
            // CreateDirectory returns a DirectoryInfo, and FullName gives the absolute path of a
            // folder that now exists.
            var exeDir = Directory.CreateDirectory(Path.Combine(root, "Suite", "CM+")).FullName;
            // DataPath names the CM+ folder, and the action is expected to give its parent:
            // root\Data\CM+ gives root\Data.
            var dataDir = Directory.CreateDirectory(Path.Combine(root, "Data", "CM+")).FullName;
            using (var productKey = Registry.LocalMachine.CreateSubKey(ProductKeyKey))
            using (var controls = Registry.CurrentUser.CreateSubKey(CmControlsKey))
            {
                // GetValue gives null for an absent value, and Restore treats null as a value to
                // delete.
                var oldProductKey = productKey.GetValue("CurrentInstallSubTypeKey");
                var oldExePath = controls.GetValue("exePath");
                var oldDataPath = controls.GetValue("DataPath");
                try
                {
                    controls.SetValue("exePath", exeDir);
                    controls.SetValue("DataPath", dataDir);
                    // The same subtype key the other tests use for the Accountant Suite.
                    productKey.SetValue("CurrentInstallSubTypeKey", "KTIME_ACC");

                    var session = new Session();
                    session["DIVERTED_TRACE_LOG_FILE_FULL_PATH"] = Path.Combine(root, "Lanviria_Trace.txt");
                    session["TRACE_LOG_FILE"] = Path.Combine(root, "Lanviria_Trace.txt");
                    session["STATUS_LOG_FILE"] = Path.Combine(root, "Lanviria_Status.txt");
                    session["SUPPORTDIR"] = root;

                    var result = CA.SetDefaultDataDirForManualInstallOnly(session);

                    Assert.Equal(ActionResult.Success, result);
                    Assert.Equal(Path.Combine(root, "Data"), session["DATABASEDIR"]);
                }
                finally
                {
                    Restore(controls, "exePath", oldExePath);
                    Restore(controls, "DataPath", oldDataPath);
                    Restore(productKey, "CurrentInstallSubTypeKey", oldProductKey);
                    Directory.Delete(root, true);
                }
            }
        }

        /// <summary>
        /// A null value means the value did not exist before, so it is deleted, and false stops
        /// DeleteValue from throwing if it is already gone; any other value is written back with
        /// SetValue.
        /// </summary>
        internal static void Restore(RegistryKey key, string name, object value)
        {
            if (value == null)
            {
                key.DeleteValue(name, false);
            }
            else
            {
                key.SetValue(name, value);
            }
        }
    }
}
