using System;
using Microsoft.Win32;
using Brarozo.Generic;
using Brarozo.Lanviria;

namespace Brarozo.Lanviria
{
    /// <summary>
    /// Per-product installer settings; DefaultDirs reads its default install and data roots from
    /// this.
    /// </summary>
    public interface ILanviriaInstallerSubType : IInstallerSubType
    {
        #region Installer Properties

        /// <summary>
        /// Returns the Lanviria InstallProperties Key to find Version information for this Setup Item.      
        /// </summary>
        string Key { get; }

        /// <summary>
        /// Returns the Lanviria Application Id for this Installer.
        /// </summary>
        string ApplicationId { get; }

        bool IsAccountantSuite { get; }
        bool IsPayroll { get; }
        bool IsCompac { get; }
        string LoggingPrefix { get; }
        string DefaultInstallRootDir { get; }
        string DefaultDataRootDir { get; }

        /// <summary>
        /// Registry paths that the installer reads and writes through LocalRegEx.
        /// </summary>
        string RegInstallRootKey { get; }
        string RegInstallPropertiesRootKey { get; }
        string RegInstallTempAreaRootKey { get; }

        string VersionFileName { get; }

        #endregion Installer Properties
    }

    /// <summary>
    /// Registry details for accessing the Lanviria Installer details.
    /// </summary>
    public interface IRegPathItem
    {
        /// <summary>
        /// The hive RegPath is relative to, e.g. one of the LocalRegEx hive fields.
        /// </summary>
        RegistryKey HIVE { get; }
        string RegPath { get; }
    }

    
}
