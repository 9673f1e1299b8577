/*
 * Holds the Lanviria user settings, such as company name, data directory and install mode, on top
 * of the shared user-config base. SerializeToFile builds an installer element with a nested
 * customer element. It then appends the installer info's raw config node and, when present, the
 * root of the raw tests document. The whole document goes as text to the base save routine.
 * InstallDir and CustomerReference come from the base class.
 */
using System;
using System.ComponentModel.Composition;
using System.Xml.Linq;
using Brarozo.GenHealthCheck.Model;
using Brarozo.GenHealthCheck.XmlSchema;
using Brarozo.Generic;
using Brarozo.Generic.Flavour;
using Brarozo.IfxLite.SimpleLogging;
using Brarozo.Lanviria.Common.Schema;
using Brarozo.Lanviria.Framework;
using Brarozo.Support.UserConfigFile;
using Brarozo.IfxLite.Error;

namespace Brarozo.GenHealthCheck.Lanviria.Model {
    [Export(typeof(IPIHCUserConfigFile))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class LanviriaUserConfigFile : PIHCUserConfigFileBase, ILanviriaUserConfigFile {

        /// <summary>
        /// The Lanviria flavour type is passed to the base class, and the install mode starts as a
        /// full install.
        /// </summary>
        [ImportingConstructor]
        public LanviriaUserConfigFile(IXmlSchemaHelper xmlSchemaHelper)
            : base(xmlSchemaHelper, FlavourInfo.Lanviria.FlavourType) {

            InstallMode = LanviriaInstallMode.FULL_INSTALL_MODE;
        }

        #region public virtual methods

        /// <summary>
        /// Restores the defaults for this class's own properties only; InstallDir and
        /// CustomerReference, held by the base, keep their values.
        /// </summary>
        public virtual void ResetConfig() {
            CompanyName = string.Empty;
            DataDir = string.Empty;
            InstallMode = LanviriaInstallMode.FULL_INSTALL_MODE;
            AlternateSummaryText = "Shortcut Text Here";
            IsTrialCustomerReference = true;
        }

        #endregion

        #region public properties

        public string CompanyName { get; set; }
        public string DataDir { get; set; }
        public LanviriaInstallMode InstallMode { get; set; }
        public string AlternateSummaryText { get; set; }
        public bool IsTrialCustomerReference { get; set; }

        /// <summary>
        /// This is true only for the shortcuts-only mode; every other install mode reads as false.
        /// </summary>
        public bool IsInShortcutMode {
            get { return InstallMode == LanviriaInstallMode.SHORTCUTS_ONLY_INSTALL_MODE; }
        }

        #endregion

        #region overridden methods

        /// <summary>
        /// Empty or null values get fallbacks: a null DataDir becomes "", an empty CompanyName
        /// becomes "Unregistered", and an empty CustomerReference becomes a placeholder. The enum
        /// is written by name, and the timestamp is local time.
        /// </summary>
        public override bool SerializeToFile(string pathToFile, IMasterModel model, System.Text.StringBuilder errors) {
            XDocument doc = new XDocument(
                new XDeclaration("1.0", "UTF-8", "yes"),
                new XElement(XInstallerNames.ROOT_NODE,
                    new XAttribute(XInstallerNames.ROOT_TIMESTAMP, DateTime.Now),
                    new XElement(XInstallerNames.INSTALLER_NODE,
                        new XAttribute(XInstallerNames.INSTALL_DIR, InstallDir),
                        new XAttribute(XInstallerNames.DATA_DIR, DataDir ?? string.Empty),
                        new XAttribute(XInstallerNames.LANVIRIA_INSTALL_TYPE, InstallMode),
                        new XElement(XInstallerNames.CUSTOMER_NODE,
                            new XAttribute(XInstallerNames.COMPANY_NAME, (string.IsNullOrEmpty(CompanyName) ? "Unregistered" : CompanyName)),
                            new XAttribute(XInstallerNames.COMPANY_REF, (string.IsNullOrEmpty(CustomerReference) ? "????-??" : CustomerReference))
                        )
                    )
                )
            );

            // LINQ to XML clones a node that already has a parent when it is added, so the
            // installer info keeps its own node. A null node adds nothing.
            doc.Root.Add(model.HealthModel.InstallerInfo.RawConfigDoc);

            XDocument testsDoc = model.TestReportPacker.GetRawTestsXmlDocument(model);

            // Without a tests document, the saved file holds only the installer and config parts.
            if (null != testsDoc)
                doc.Root.Add(testsDoc.Root);

            // The success flag and any messages in errors come from the base save routine.
            return base.SaveConfigToDiskWithWatchers(pathToFile, doc.ToString(), model, errors);
        }

        #endregion
    }
}
