/*
 * Supplies the names for the PIHC config XML: the root and pihc_config node names are built in NS
 * on each read, and the remaining names have no namespace.
 */
using Brarozo.GenHealthCheck.XmlSchema.Common.v1_0;
using System.Xml.Linq;

namespace Brarozo.Lanviria.Common.Schema
{
    public static class XPIHCNames
    {
        public static readonly XNamespace NS = XNamespace.Get(@"http://brarozo.co.uk/pihc_config/lanviria/v1.0");

        public static XName NODE_ROOT
        {
            get
            {
                return NS + "root";
            }
        }

        public static XName NODE_PIHC_CONFIG
        {
            get
            {
                return NS + "pihc_config";
            }
        }

        public static readonly XName FLAVOUR_TYPE = @"flavour_type";

        public static readonly XName INSTALLER_VERSION = @"installer_version";

        /// <summary>
        /// The member name differs from its local name; documents use internal_version.
        /// </summary>
        public static readonly XName INTERNAL_KTIME_BUILD_VERSION = @"internal_version";

        public static readonly XName MAJOR_VERSION_TEXT = @"major_version_text";

        public static readonly XName INSTALLER_RELEASE_TEXT = @"installer_release_text";

        public static readonly XName CAN_CLEAN_INSTALL = @"can_clean_install";

        public static readonly XName MIN_SUPPORTED_VERSION = @"min_supported_version";

        public static readonly XName PIHC_DISPLAY_TEXT = @"pihc_display_text";

        /// <summary>
        /// Has the same local name and empty namespace as XInstallerNames.INSTALLER_SUB_TYPE, so
        /// the two XName values compare equal.
        /// </summary>
        public static readonly XName INSTALLER_SUB_TYPE_KEY = @"installer_sub_type";
    }
}
