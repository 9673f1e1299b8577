/*
 * Provides the Lanviria report builder as a shared MEF export. It pins the flavour of empty
 * reports and routes each explicit interface member to the matching TestReporterBase method.
 * XReport holds a settable XML namespace and the element and attribute names for the internal-data
 * and active-configuration parts of a report. Element names are built from NS each time they are
 * read, so NS has to be set before they are used.
 */
using System.ComponentModel.Composition;
using System.Xml.Linq;
using Brarozo.GenHealthCheck.Xml;

using Brarozo.IfxLite;
using Brarozo.Generic.Flavour;

namespace Brarozo.GenHealthCheck.Lanviria.Model {
    /// <summary>
    /// Shared MEF part that fixes the report flavour to Lanviria and forwards the interface members
    /// to the base class.
    /// </summary>
    [Export(typeof(ITestReporter))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class LanviriaTestReporter : TestReporterBase, ITestReporter {
        public override XDocument CreateEmptyTestReportDocument() {
            // Empty reports are always tagged with the Lanviria flavour, whatever flavour the
            // installer info holds.
            return base.CreateEmptyTestReportDocument(FlavourInfo.Lanviria.FlavourType);
        }

        /// <summary>
        /// Calls through ITestReporter reach the base implementations unchanged; the two file
        /// overloads differ only in whether a temp path is passed on.
        /// </summary>
        string ITestReporter.ReportAllToHtml(IMasterModel model) {
            return base.ReportAllToHtml(model);
        }

        string ITestReporter.LoadedTestsReportFromFileToHtml(IMasterModel model, string xmlFilePath) {
            return base.LoadedTestsReportFromFileToHtml(model, xmlFilePath);
        }

        string ITestReporter.LoadedTestsReportFromFileToHtml(IMasterModel model, string xmlFilePath, string tempPath) {
            return base.LoadedTestsReportFromFileToHtml(model, xmlFilePath, tempPath);
        }
    }

    internal static class XReport {

        /// <summary>
        /// This is static and settable, so every reader of the XName properties below sees whatever
        /// namespace was assigned last.
        /// </summary>
        internal static XNamespace NS {
            get;
            set;
        }

        internal static class XInternalData {
            internal static XName INTERNAL_DATA_NODE {
                // This is computed on each access rather than cached, so a later change to NS
                // changes the returned name.
                get { return NS + "internal_data"; }
            }

            /// <summary>
            /// Attribute names are plain strings with no namespace, unlike the element names.
            /// </summary>
            internal readonly static string INTERNAL_FLAVOUR = "flavour";
            internal readonly static string INTERNAL_INSTALLER_VERSION = "installer_version";
            internal readonly static string INTERNAL_MAJOR_VERSION_TEXT = "major_version_text";
            internal readonly static string INTERNAL_INSTALLER_RELEASE_TEXT = "installer_release_text";
            internal readonly static string INTERNAL_CAN_CLEAN_INSTALL = "can_clean_install";
            internal readonly static string INTERNAL_MIN_SUPPORTED_VERSION = "min_supported_version";
        }

        internal static class XActive {
            internal static XName ACTIVE_CFG_NODE {
                // This follows the same rule as INTERNAL_DATA_NODE: it is rebuilt from the current
                // NS on every read.
                get { return NS + "active_cfg"; }
            }

            internal readonly static string ACTIVE_DETECTED_STATE = "detected_state";

            internal readonly static string ACTIVE_COMPANY_NAME = "company_name";
            internal readonly static string ACTIVE_COMPANY_REF = "company_ref";
            internal readonly static string ACTIVE_INSTALL_DIR = "install_dir";
            internal readonly static string ACTIVE_IS_STANDALONE = "is_standalone";

            internal readonly static string ACTIVE_ACTION_SUMMARY_TEXT = "action_summary_text";
            internal readonly static string ACTIVE_INSTALL_TYPE_ACTION = "install_type_action";
        }
    }
}
