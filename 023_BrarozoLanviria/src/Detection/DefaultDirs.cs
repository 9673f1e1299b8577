using System;
using System.IO;
using Brarozo.Generic;

namespace Brarozo.Lanviria.Detection
{
    /// <summary>
    /// Simple POCO wrapping InstallDir and DataDir
    /// </summary>
    public class DefaultDirs
    {
        /// <summary>
        /// Ctor: Sets defaults for either compac or payroll products
        /// </summary>
        public DefaultDirs()
        {
            // Install and data folders come from the default installer subtype settings.
            ILanviriaInstallerSubType installerSubTypeProps = LanviriaGlobal.DefaultSettings.GetDefaultSettings();

            this.InstallDir = installerSubTypeProps.DefaultInstallRootDir;
            this.DataDir = installerSubTypeProps.DefaultDataRootDir;
        }

        public DefaultDirs(string installDir)
        {
            this.InstallDir = installDir;
            // The data folder is the "Lanviria Data" subfolder, e.g. "C:\Apps" gives
            // "C:\Apps\Lanviria Data".
            this.DataDir = Path.Combine(installDir, @"Lanviria Data");
        }

        public string InstallDir { get; set; }
        public string DataDir { get; set; }
    }

    public class DirectoriesFromSession
    {
        public DirectoriesFromSession()
        {
            InstallDir = String.Empty;
            DataDir = String.Empty;
            // Empty by default, so IsEmpty is true until an install directory is set.
            CanUpdateDataDirFromInstallDirOnNewInstall = false;
        }

        /// <summary>
        /// Simple Ctor - set dirs
        /// </summary>
        public DirectoriesFromSession(string installDir, string dataDir, bool canUpdateDataDirFromNew = false)
        {
            InstallDir = installDir;
            DataDir = dataDir;
            CanUpdateDataDirFromInstallDirOnNewInstall = canUpdateDataDirFromNew;
        }

        /// <summary>
        /// Abslute Path of the Directory we Install to
        /// </summary>
        public string InstallDir { get; set; }

        /// <summary>
        /// Abslute Path of the Data Directory
        /// </summary>
        public string DataDir { get; set; }

        /// <summary>
        /// True when no install directory has been set
        /// </summary>
        public bool IsEmpty { get { return (string.IsNullOrWhiteSpace(InstallDir)); } }

        /// <summary>
        /// Can set Data to Install + Lanviria Data, if user has not set data dir from pre-filled in field
        /// </summary>
        public bool CanUpdateDataDirFromInstallDirOnNewInstall { get; set; }
        
    }
}
