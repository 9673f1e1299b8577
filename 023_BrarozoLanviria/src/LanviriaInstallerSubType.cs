/*
 * Describes one installer sub-type as a settable property bag, with three registry key paths
 * derived from LanviriaGlobal.PRODUCT_REG_ROOT and ProductName.
 */
using Brarozo.Generic;
using System;

namespace Brarozo.Lanviria
{
    internal class LanviriaInstallerSubType : ILanviriaInstallerSubType, IInstallerSubType
    {
        public string ApplicationId { get; set; }

        public bool IsAccountantSuite { get; set; }

        public bool IsCompac { get; set; }

        public bool IsPayroll { get; set; }

        public string Key { get; set; }

        public string LoggingPrefix { get; set; }

        public string ProductName { get; set; }

        public string DefaultInstallRootDir { get; set; }

        public string DefaultDataRootDir { get; set; }

        /// <summary>
        /// Rebuilt on each read, so a changed PRODUCT_REG_ROOT or ProductName shows up at once. A
        /// null ProductName leaves the root followed by a trailing backslash.
        /// </summary>
        public string RegInstallRootKey
        {
            get
            {
                // Example: the default root with ProductName "Payroll" gives Software\BRAROZO
                // Lanviria\Payroll.
                return string.Format(@"{0}\{1}", LanviriaGlobal.PRODUCT_REG_ROOT, ProductName);
            }
        }

        /// <summary>
        /// With root R and ProductName P, this gives R\P\Properties, and the temp-area key below
        /// gives R\P\Tmp.
        /// </summary>
        public string RegInstallPropertiesRootKey
        {
            get
            {
                return string.Format(@"{0}\{1}\Properties", LanviriaGlobal.PRODUCT_REG_ROOT, ProductName);
            }
        }

        public string RegInstallTempAreaRootKey
        {
            get
            {
                return string.Format(@"{0}\{1}\Tmp", LanviriaGlobal.PRODUCT_REG_ROOT, ProductName);
            }
        }

        public string VersionFileName { get; set; }
    }
}
