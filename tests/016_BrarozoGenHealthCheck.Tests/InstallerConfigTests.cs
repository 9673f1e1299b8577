/*
 * Checks what the active install's user config file writes into the installer's config XML.
 * ComposedUserConfig composes the master model, gives it installer info whose raw config is an
 * empty PIHC config element, and returns the user config. Each test sets folders, and in one case
 * a reference, then calls SerializeToFile on a path in a new temporary folder and reads the result
 * back with LINQ to XML.
 */
using System;
using System.ComponentModel.Composition.Hosting;
using System.IO;
using System.Text;
using System.Xml.Linq;
using Brarozo.GenHealthCheck.Lanviria.Model;
using Brarozo.GenHealthCheck.XmlSchema.Common.v1_0;
using Brarozo.Lanviria.Common.Schema;
using Xunit;

namespace Brarozo.GenHealthCheck.Lanviria.Tests
{
    public class InstallerConfigTests
    {
        /// <summary>The active install's user config file, with the health check's MEF parts composed from its two assemblies.</summary>
        private static ILanviriaUserConfigFile ComposedUserConfig(out IMasterModel master)
        {
            var catalog = new AggregateCatalog(
                new AssemblyCatalog(typeof(LanviriaUserConfigFile).Assembly),
                new AssemblyCatalog(typeof(IGenHealthCheckModel).Assembly));
            master = new CompositionContainer(catalog).GetExportedValue<IMasterModel>();
            // The raw config is only an empty PIHC config element; the first test checks that a
            // node of that name is carried into the saved file.
            master.HealthModel.InstallerInfo = new LanviriaCurrentInstallerInfo { RawConfigDoc = new XElement(XPIHCNames.NODE_PIHC_CONFIG) };
            return (ILanviriaUserConfigFile)master.HealthModel.ActiveInstall.UserConfigFile;
        }

        [Fact]
        public void TheSavedConfigHandsTheInstallerItsFoldersCustomerPihcNodeAndReport()
        {
            var userConfig = ComposedUserConfig(out var master);
            userConfig.InstallDir = @"C:\Lanviria";
            userConfig.DataDir = @"C:\Lanviria\Lanviria Data";
            userConfig.CustomerReference = "ACME-0042";
            // The GUID folder is not created here, so SerializeToFile has to create it before it
            // can write the file.
            var file = Path.Combine(Path.GetTempPath(), "t016-" + Guid.NewGuid().ToString("N"), "InstallerConfig.xml");

            Assert.True(userConfig.SerializeToFile(file, master, new StringBuilder()));

            var root = XDocument.Load(file).Root;
            var installer = root.Element(XInstallerNames.INSTALLER_NODE);
            Assert.Equal(@"C:\Lanviria", (string)installer.Attribute(XInstallerNames.INSTALL_DIR));
            Assert.Equal(@"C:\Lanviria\Lanviria Data", (string)installer.Attribute(XInstallerNames.DATA_DIR));
            var customer = installer.Element(XInstallerNames.CUSTOMER_NODE);
            // No company name is set anywhere in this test, and "Unregistered" is the name
            // expected in its place.
            Assert.Equal("Unregistered", (string)customer.Attribute(XInstallerNames.COMPANY_NAME));
            Assert.Equal("ACME-0042", (string)customer.Attribute(XInstallerNames.COMPANY_REF));
            Assert.NotNull(root.Element(XPIHCNames.NODE_PIHC_CONFIG));
            Assert.NotNull(root.Element(XTestReport.ROOT_NODE));
        }

        [Fact]
        public void TheConfigIsSavedWithNoDataFolderChosen()
        {
            var userConfig = ComposedUserConfig(out var master);
            userConfig.InstallDir = @"C:\Lanviria";
            var file = Path.Combine(Path.GetTempPath(), "t016-" + Guid.NewGuid().ToString("N"), "InstallerConfig.xml");

            Assert.True(userConfig.SerializeToFile(file, master, new StringBuilder()));

            var installer = XDocument.Load(file).Root.Element(XInstallerNames.INSTALLER_NODE);
            Assert.Equal(@"C:\Lanviria", (string)installer.Attribute(XInstallerNames.INSTALL_DIR));
            // A (string) cast of a missing attribute gives null, so comparing with "" shows the
            // attribute is written, empty, when DataDir was never set.
            Assert.Equal("", (string)installer.Attribute(XInstallerNames.DATA_DIR));
        }
    }
}
