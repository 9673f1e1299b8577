/*
 * Computes default folder paths from Windows special folders and from a drive chosen by the disk
 * helper. Each call recomputes its path, and DefaultLocalDataRootDir builds on
 * DefaultLocalInstallRootDir.
 */
using Brarozo.IfxLite.DiskDriveInfo;
using System;

namespace Brarozo.Lanviria
{
    public static class Directories
    {
        #region Directories

        #region Environment.SpecialFolder

        public static string DefaultWindowsDir()
        {
            return Environment.GetFolderPath(Environment.SpecialFolder.Windows);
        }

        /// <summary>
        /// Gives %LOCALAPPDATA%\VirtualStore\Windows, the per-user folder where Windows file
        /// virtualisation redirects writes aimed at the Windows directory.
        /// </summary>
        public static string VirtualWindowsDir()
        {
            return System.IO.Path.Combine(
                Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                @"VirtualStore",
                @"Windows"
                );
        }

        #endregion Environment.SpecialFolder

        #endregion Directories

        public static string DefaultProgFilesInstallRootDir()
        {
            return System.IO.Path.Combine(
                Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86),
                @"Lanviria"
                );
        }

        public static string DefaultLocalInstallRootDir()
        {
            // 4L keeps the product in long: 4 * 1024 * 1024 * 1024 is 4,294,967,296, above the int
            // maximum of 2,147,483,647.
            string driveLetter = DiskDriveHelperFactory.Helper.Info.GetDefaultFixedDriveLetter(4L * 1024 * 1024 * 1024);

            // If the helper returns null or empty, this falls back to C:\, so the result is still
            // rooted on a drive.
            if (string.IsNullOrEmpty(driveLetter))
            {
                driveLetter = @"C:\";
            }

            return System.IO.Path.Combine(driveLetter, @"Lanviria");
        }

        public static string DefaultCurrentUserDataRootDir()
        {
            return System.IO.Path.Combine(
                Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                @"Lanviria Data"
                );
        }

        /// <summary>
        /// Sits under the local install root, for example C:\Lanviria\Lanviria Data, so it takes
        /// the same drive choice.
        /// </summary>
        public static string DefaultLocalDataRootDir()
        {
            return System.IO.Path.Combine(DefaultLocalInstallRootDir(), @"Lanviria Data");
        }
    }
}
