/*
 * Supplies the names for installer XML. The root, installer and customer node names are placed in
 * NS each time they are read. The other names have no namespace, and TNS and PIHC_TEST_NODE reuse
 * XTestReport's namespace and root node.
 */
using Brarozo.GenHealthCheck.XmlSchema.Common.v1_0;
using System.Xml.Linq;

namespace Brarozo.Lanviria.Common.Schema
{
    public static class XInstallerNames
    {
        public static readonly XNamespace NS = XNamespace.Get(@"http://brarozo.co.uk/pihc_installer_data/lanviria/v1.0");

        public static XName ROOT_NODE
        {
            get
            {
                return NS + "root";
            }
        }
        /// <summary>
        /// Kept as a string, not an XName; the implicit string-to-XName conversion yields a name
        /// with no namespace.
        /// </summary>
        public static readonly string ROOT_TIMESTAMP = @"timestamp";

        public static XName INSTALLER_NODE
        {
            get
            {
                return NS + "installer";
            }
        }

        public static readonly XName INSTALL_DIR = @"install_dir";

        public static readonly XName DATA_DIR = @"data_dir";

        public static XName CUSTOMER_NODE
        {
            get
            {
                return NS + "customer";
            }
        }

        public static readonly XNamespace TNS = XTestReport.NS;

        public static readonly XName LANVIRIA_INSTALL_TYPE = @"lanviria_install_type";

        public static readonly XName COMPANY_NAME = @"company_name";

        public static readonly XName COMPANY_REF = @"company_reference";

        public static readonly XName INSTALLER_SUB_TYPE = @"installer_sub_type";

        public static readonly XName ACTION_SUMMARY_TEXT = @"action_summary_text";

        public static readonly XName INSTALL_TYPE_ACTION = @"install_type_action";

        /// <summary>
        /// Read from XTestReport during this class's static initialisation.
        /// </summary>
        public static readonly XName PIHC_TEST_NODE = XTestReport.ROOT_NODE;
    }
}
