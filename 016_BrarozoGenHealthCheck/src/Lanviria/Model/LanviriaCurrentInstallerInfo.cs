/*
 * Lanviria's installer description, exported as the shared ICurrentInstallerInfo. It is a plain
 * property bag that other code fills and reads; only ProductName is computed.
 */
using System;
using System.ComponentModel.Composition;
using System.ComponentModel.Composition.Hosting;
using System.Xml.Linq;
using Brarozo.GenHealthCheck.Model;
using Brarozo.GenHealthCheck.Xml;
using Brarozo.Generic.Flavour;
using Brarozo.Lanviria;
namespace Brarozo.GenHealthCheck.Lanviria.Model
{
    [Export(typeof(ICurrentInstallerInfo))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class LanviriaCurrentInstallerInfo : ILanviriaCurrentInstallerInfo
    {
        /// <summary>
        /// ProductName is read from SubType, so it throws while SubType is null.
        /// </summary>
        public string ProductName
        {
            get { return SubType.ProductName; }
            // Values assigned to ProductName are discarded.
            set { }
        }

        public IFlavourInfo Flavour { get; set; }

        public IGenHealthCheckModel HealthModel { get; set; }

        public Version InstallerVersion { get; set; }

        public string MajorVersionText { get; set; }

        public string InstallerReleaseText { get; set; }

        public Version MinSupportedVersion { get; set; }

        public bool CanCleanInstall { get; set; }

        public string PIHCDisplayText { get; set; }

        /// <summary>
        /// SetProductKeyFromModel copies this key into LanviriaGlobal.PRODUCT_KEY, and
        /// ToLanviriaInstallerSubTypeFromModel maps it to a subtype.
        /// </summary>
        public string InstallerSubTypeKey { get; set; }

        public XNode RawConfigDoc { get; set; }

        public ILanviriaInstallerSubType SubType { get; set; }
    }
}
