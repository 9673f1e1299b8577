/*
 * Reads Lanviria installer settings from a user config XML document into plain properties, checks
 * the required ones, logs them and supplies the Lanviria schemas for validation. Loading takes
 * attributes from the first installer and customer elements below the root. It also notes whether
 * a test element is present. The rest overrides base-class hooks, including a reset of the user
 * fields.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using Brarozo.GenHealthCheck.XmlSchema;
using Brarozo.GenInstaller.CustomAction.Model;
using Brarozo.Generic;
using Brarozo.IfxLite;
using Brarozo.Lanviria;
using Brarozo.Lanviria.Common;
using Brarozo.Lanviria.Common.Schema;

// ReSharper disable once CheckNamespace
namespace Brarozo.GenInstaller.CustomAction.Lanviria
{
    [Export(typeof(IUserConfigFile))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    internal class UserConfigFile : UserConfigFileBase, IBespokeUserConfigFile
    {
        public UserConfigFile()
        {
            // The new modifier hides the base SchemaHelper. Code that reads SchemaHelper through a
            // UserConfigFileBase reference gets the base property, not this helper.
            SchemaHelper = new XmlSchemaHelper2();
        }

        protected override void InternalLoadUserConfigFromFile(string xml)
        {
            // RawXml is set before parsing, so it keeps the text even when XDocument.Parse throws
            // on malformed input.
            RawXml = xml;
            var x = XDocument.Parse(xml);

            // Descendants excludes the root itself, so a root that is the installer element is not
            // found. Only the first match is read, and missing attributes become empty strings.
            var ix = x.Root.Descendants(XInstallerNames.INSTALLER_NODE).FirstOrDefault();
            // When an element is absent, its properties keep whatever values they already had.
            if (ix != null)
            {
                InstallDir = ix.ReadStringAttributeOrDefault(XInstallerNames.INSTALL_DIR, "");
                DataDir = ix.ReadStringAttributeOrDefault(XInstallerNames.DATA_DIR, "");
            }

            var nc = x.Root.Descendants(XInstallerNames.CUSTOMER_NODE).FirstOrDefault();
            if (nc != null)
            {
                CompanyName = nc.ReadStringAttributeOrDefault(XInstallerNames.COMPANY_NAME, "");
                CustomerReference = nc.ReadStringAttributeOrDefault(XInstallerNames.COMPANY_REF, "");
            }

            var nt = x.Root.Descendants(XInstallerNames.PIHC_TEST_NODE).FirstOrDefault();
            if (nt != null)
            {
                // This is only ever set to true here, so a later load without the test element
                // does not clear it.
                HasTestsReport = true;
            }
        }

        /// <summary>
        /// Adds one line per empty required field and passes only if the builder is empty
        /// afterwards, so text already in errors also fails. DataDir is not checked. For example, a
        /// blank name and reference give two lines and false.
        /// </summary>
        protected override bool RunGrossValidationCheck(StringBuilder errors)
        {
            if (String.IsNullOrWhiteSpace(CompanyName ))
            {
                errors.AppendLine("The Company Name field is empty.");
            }

            if (String.IsNullOrWhiteSpace(CustomerReference))
            {
                errors.AppendLine("The Company Reference Number field is empty.");
            }

            if (String.IsNullOrWhiteSpace(InstallDir))
            {
                errors.AppendLine("The Installation directory field is empty.");
            }

            return errors.Length == 0;
        }

        protected override void LogDetails(string filePath)
        {
            StringBuilder sbr = new StringBuilder();
            sbr.AppendFormat("Using config xml file data from '{0}'", filePath).AppendLine()
                .AppendFormat("Company Name: '{0}'", CompanyName).AppendLine()
                .AppendFormat("Company Ref : '{0}'", CustomerReference).AppendLine()
                .AppendFormat("Install Dir : '{0}'", InstallDir).AppendLine()
                .AppendFormat("Data Dir    : '{0}'",DataDir).AppendLine()
                ;
            UnivHelper.LogMessage(InstallLogMsgType.Informationl, "{0}", sbr.ToString());
        }

        protected override List<Stream> InternalGetConfigSchemas()
        {
            // Copies the schema streams into a new list, so the caller owns the list it gets.
            List<Stream> generalLanviriaHcXmlSchemas = new List<Stream>(SchemaHelper.GetSchemasForValidation(SchemaType.Lanviria));
            return generalLanviriaHcXmlSchemas;
        }

        public string CompanyName { get; set; }

        public string CustomerReference { get; set; }

        public string InstallDir { get; set; }

        public string DataDir { get; set; }

        public ILanviriaInstallerSubType InstallerSubType { get; set; }

        public new IXmlSchemaHelper SchemaHelper { get; set; }

        public Version CurrentVersion { get; set; }

        public string CurrentVersionAsText { get; set; }

        public string IniFileName { get; set; }

        /// <summary>
        /// Sets the user fields to empty strings and the version to null. InstallerSubType,
        /// IniFileName and HasTestsReport are not touched.
        /// </summary>
        protected override void ResetUserDataProperties()
        {
            CompanyName = String.Empty;
            CustomerReference = String.Empty;
            InstallDir = String.Empty;
            DataDir = String.Empty;
            CurrentVersion = null;
            CurrentVersionAsText = String.Empty;
        }
    }

}
