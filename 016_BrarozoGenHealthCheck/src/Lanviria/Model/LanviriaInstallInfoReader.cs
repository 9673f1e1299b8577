/*
 * Reads and writes the installer-info configuration for the Lanviria flavour. ReadInstallerInfo
 * loads the PIHC schema and passes it to the base reader, and LoadXml is the override that turns
 * the XML text into a LanviriaCurrentInstallerInfo. SaveInstallerInfoToFile writes the same
 * attributes back under the root and config elements. Both the load path and the save path run
 * ValidateInstallInfo, so every info that is read or written meets the same property rules.
 * LoadXml also overwrites the static LanviriaGlobal.PRODUCT_KEY, which is shared state for any
 * code that reads it afterwards.
 */
using System;
using System.ComponentModel.Composition;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using Brarozo.GenHealthCheck.Framework;
using Brarozo.Generic.Flavour;
using Brarozo.IfxLite;
using Brarozo.Generic;
using Brarozo.Generic.Common;
using Brarozo.Lanviria;
using Brarozo.Lanviria.Common.Schema;
using Brarozo.GenHealthCheck.XmlSchema;

namespace Brarozo.GenHealthCheck.Lanviria.Model {
    /// <summary>
    /// Shared creation policy means the container hands out one instance, so the schema map set up
    /// in the constructor is initialised once per container.
    /// </summary>
    [Export(typeof(IInstallInfoReader))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class LanviriaInstallInfoReader : InstallInfoReaderBase, IInstallInfoReader {

        [ImportingConstructor]
        protected LanviriaInstallInfoReader(ICmdLineProvider cmdLine, IXmlSchemaHelper helper)
            : base(cmdLine, helper) {

            XmlSchemaFactory.InitialiseSchemaMap(helper);
        }

        #region IInstallInfoReader implementations

        /// <summary>
        /// The explicit interface members expose the base class's command line and schema helper
        /// without adding state of their own.
        /// </summary>
        ICmdLineProvider IInstallInfoReader.CmdLine { get { return base.CmdLine; } }
        IXmlSchemaHelper IInstallInfoReader.XmlSchemaHelper { get { return base.XmlSchemaHelper; } }

        /// <summary>
        /// errMsg is handed straight to the base reader; what it collects and what is returned on
        /// failure are decided there.
        /// </summary>
        public ICurrentInstallerInfo ReadInstallerInfo(StringBuilder errMsg) {
            Stream pihcSchema = base.XmlSchemaHelper.GetSchema(SchemaType.PIHC);
            return base.ReadPIHCConfigFile(errMsg, pihcSchema);
        }

        /// <summary>
        /// LoadXml casts this result to ILanviriaCurrentInstallerInfo and uses it at once, so the
        /// returned type must implement that interface.
        /// </summary>
        public ICurrentInstallerInfo GetBlankInstallerInfo() {
            return new LanviriaCurrentInstallerInfo();
        }

        /// <summary>
        /// Validation runs before any directory or file is touched, so invalid info throws
        /// GenHealthCheckException and leaves the disk unchanged.
        /// </summary>
        public void SaveInstallerInfoToFile(ICurrentInstallerInfo info, string file) {
            ValidateInstallInfo(info);

            // A plain ICurrentInstallerInfo that is not the Lanviria type leaves lanviriaInfo null,
            // and reading InstallerSubTypeKey then throws.
            ILanviriaCurrentInstallerInfo lanviriaInfo = info as ILanviriaCurrentInstallerInfo;

            XDocument doc = new XDocument(
                new XDeclaration("1.0", "utf-8", "yes"),
                new XElement(XPIHCNames.NODE_ROOT,
                    new XElement(XPIHCNames.NODE_PIHC_CONFIG,
                        new XAttribute(XPIHCNames.FLAVOUR_TYPE, info.Flavour.FlavourType),
                        new XAttribute(XPIHCNames.INSTALLER_VERSION, info.InstallerVersion.ToString()),
                        new XAttribute(XPIHCNames.MAJOR_VERSION_TEXT, info.MajorVersionText),
                        new XAttribute(XPIHCNames.INSTALLER_RELEASE_TEXT, info.InstallerReleaseText),
                        new XAttribute(XPIHCNames.CAN_CLEAN_INSTALL, info.CanCleanInstall),
                        new XAttribute(XPIHCNames.PIHC_DISPLAY_TEXT, info.PIHCDisplayText),
                        new XAttribute(XPIHCNames.INSTALLER_SUB_TYPE_KEY, lanviriaInfo.InstallerSubTypeKey),
                        new XAttribute(XPIHCNames.MIN_SUPPORTED_VERSION, info.MinSupportedVersion.ToString())
                    )
                )
            );

            // A bare file name gives an empty directory, so nothing is created and the file is
            // written relative to the current directory.
            string dir = Path.GetDirectoryName(file);
            if(!string.IsNullOrEmpty(dir) && !Directory.Exists(dir)) {
                Directory.CreateDirectory(dir);
            }

            if(File.Exists(file))
                File.Delete(file);
            doc.Save(file);
        }

        #endregion

        /// <summary>
        /// Collects every failed check, one per line, and then throws one exception. For example, a
        /// null Flavour and an empty PIHCDisplayText give the heading line followed by those two
        /// lines. CanCleanInstall and InstallerSubTypeKey are not checked.
        /// </summary>
        internal void ValidateInstallInfo(ICurrentInstallerInfo info) {
            StringBuilder errMsg = new StringBuilder();

            if(null != info) {
                // new Version() equals 0.0, so "0.0" counts as zeroed, while "0.0.0" does not,
                // because its Build is 0 rather than -1.
                Version DEAFULT_VERSION = new Version();

                if(null == info.Flavour) {
                    errMsg.AppendLine("The Flavour property is null");
                }

                if(null == info.InstallerVersion) {
                    errMsg.AppendLine("The InstallerVersion property is null");
                } else if(info.InstallerVersion == DEAFULT_VERSION) {
                    errMsg.AppendLine("The InstallerVersion property is zeroed");
                }

                if(string.IsNullOrEmpty(info.MajorVersionText)) {
                    errMsg.AppendLine("The MajorVersionText property is empty");
                }

                if(string.IsNullOrEmpty(info.InstallerReleaseText)) {
                    errMsg.AppendLine("The InstallerReleaseText property is empty");
                }

                if(null == info.MinSupportedVersion) {
                    errMsg.AppendLine("The MinSupportedVersion property is null");
                } else if(info.MinSupportedVersion == DEAFULT_VERSION) {
                    errMsg.AppendLine("The MinSupportedVersion property is zeroed");
                }

                if(string.IsNullOrEmpty(info.PIHCDisplayText)) {
                    errMsg.AppendLine("The PIHCDisplayText property is empty");
                }

                // Both inserts go at index 0, so the newline goes in first and the heading is then
                // placed in front of it.
                if(errMsg.Length > 0) {
                    errMsg.Insert(0, System.Environment.NewLine);
                    errMsg.Insert(0, "The supplied ICurrentInstallerInfo was invalid");
                }
            } else {
                errMsg.AppendLine("The supplied ICurrentInstallerInfo was null");
            }

            if(errMsg.Length > 0) {
                throw new GenHealthCheckException(errMsg.ToString());
            }
        }

        /// <summary>
        /// Reads the first config element found anywhere under the root. A missing flavour falls
        /// back to PTP_TAX, and missing text attributes fall back to empty strings. A missing
        /// version attribute reaches new Version(""), which throws before validation can report it.
        /// </summary>
        protected override ICurrentInstallerInfo LoadXml(string xml) {
            ILanviriaCurrentInstallerInfo res = null;
            XDocument doc = XDocument.Parse(xml);

            XElement PIHCConfigNode = doc.Root.Descendants(XPIHCNames.NODE_PIHC_CONFIG).FirstOrDefault();

            ILanviriaCurrentInstallerInfo info = GetBlankInstallerInfo() as ILanviriaCurrentInstallerInfo;
            info.RawConfigDoc = PIHCConfigNode as XNode;

            IFlavourInfo detectedFlavour = FlavourInfo.FromFlavourType(PIHCConfigNode.ReadStringAttributeOrDefault(XPIHCNames.FLAVOUR_TYPE, FlavourInfo.PTP_TAX.FlavourType));
            info.Flavour = detectedFlavour;
            info.InstallerVersion = new Version(PIHCConfigNode.ReadStringAttributeOrDefault(XPIHCNames.INSTALLER_VERSION, ""));
            info.MajorVersionText = PIHCConfigNode.ReadStringAttributeOrDefault(XPIHCNames.MAJOR_VERSION_TEXT, "");
            info.InstallerReleaseText = PIHCConfigNode.ReadStringAttributeOrDefault(XPIHCNames.INSTALLER_RELEASE_TEXT, "");
            info.CanCleanInstall = PIHCConfigNode.ReadBoolAttributeOrDefault(XPIHCNames.CAN_CLEAN_INSTALL, false);
            info.MinSupportedVersion = new Version(PIHCConfigNode.ReadStringAttributeOrDefault(XPIHCNames.MIN_SUPPORTED_VERSION, ""));
            info.PIHCDisplayText = PIHCConfigNode.ReadStringAttributeOrDefault(XPIHCNames.PIHC_DISPLAY_TEXT, "");
            info.InstallerSubTypeKey = PIHCConfigNode.ReadStringAttributeOrDefault(XPIHCNames.INSTALLER_SUB_TYPE_KEY, "");
            // Each successful parse replaces the process-wide product key with this file's
            // sub-type key.
            LanviriaGlobal.PRODUCT_KEY = info.InstallerSubTypeKey;

            // Set our default settings
            info.SubType = LanviriaGlobal.DefaultSettings.GetDefaultSettings();

            // Validation runs after every field is set, so a loaded file must meet the same rules
            // as SaveInstallerInfoToFile.
            ValidateInstallInfo(info);
            res = info;

            return res;
        }
    }
}
