// Stand-in for Brarozo.GenHealthCheck (the maker's health-check framework, not in the repository): the base classes a
// product's model parts derive from (install info, installer info reader, user config file, test reporter).
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using Brarozo.Generic;
using Brarozo.Generic.Common.DelayedFile;
using Brarozo.GenHealthCheck;
using Brarozo.GenHealthCheck.XmlSchema;
using Brarozo.GenHealthCheck.XmlSchema.Common.v1_0;
using Brarozo.IfxLite;
using Brarozo.IfxLite.SimpleLogging;
using Brarozo.IfxLite.Xml;

namespace Brarozo.GenHealthCheck.Model
{
    public abstract class ActiveInstallInfoBase : IActiveInstallInfo
    {
        protected ActiveInstallInfoBase()
        {
            InstallerExeArgs = string.Empty;
            DefaultInstallDir = string.Empty;
            DefaultDataDir = string.Empty;
        }

        public IGenHealthCheckModel HealthModel { get; set; }
        public IPIHCUserConfigFile UserConfigFile { get; set; }
        public DetectedStateType InstallTypeAction { get; set; }
        public bool ShouldRunHealthCheckOnly { get; set; }
        public bool HasAgreedFinalScreen { get; set; }
        public string InstallerExeArgs { get; set; }
        public string DefaultInstallDir { get; set; }
        public string DefaultDataDir { get; set; }

        public abstract string SetActionSummaryText();

        public abstract void ResetConfiguration();
    }
}

namespace Brarozo.GenHealthCheck.Framework
{
    /// <summary>
    /// Reads the PIHC config file the command line names, checked against the schema, and hands its text to the
    /// product's LoadXml.
    /// </summary>
    public abstract class InstallInfoReaderBase
    {
        protected InstallInfoReaderBase(ICmdLineProvider cmdLine, IXmlSchemaHelper helper)
        {
            CmdLine = cmdLine;
            XmlSchemaHelper = helper;
        }

        protected ICmdLineProvider CmdLine { get; private set; }

        protected IXmlSchemaHelper XmlSchemaHelper { get; private set; }

        /// <summary>
        /// The installer's details, or null with the reasons in <paramref name="errMsg"/>.
        /// </summary>
        protected ICurrentInstallerInfo ReadPIHCConfigFile(StringBuilder errMsg, Stream schema)
        {
            var file = CmdLine.PIHCConfigFile;
            if (string.IsNullOrEmpty(file) || !File.Exists(file))
            {
                errMsg.AppendFormat("The PIHC config file [{0}] was not found", file).AppendLine();
                return null;
            }

            var load = XmlLoader.Load(file, new[] { schema });
            if (!load.IsValidXml)
            {
                errMsg.AppendFormat("The PIHC config file [{0}] is not valid", file).AppendLine();
                foreach (var ex in load.Exceptions)
                {
                    errMsg.AppendLine(ex.Message);
                }
                return null;
            }

            try
            {
                return LoadXml(File.ReadAllText(file));
            }
            catch (Exception ex)
            {
                errMsg.AppendFormat("The PIHC config file [{0}] could not be read", file).AppendLine()
                      .AppendLine(ex.ExceptionToDetailsString(true));
                return null;
            }
        }

        protected abstract ICurrentInstallerInfo LoadXml(string xml);
    }
}

namespace Brarozo.Support.UserConfigFile
{
    /// <summary>
    /// The settings file the health check hands to the installer: the product writes the xml, the base saves it.
    /// </summary>
    public abstract class PIHCUserConfigFileBase : IPIHCUserConfigFile
    {
        protected PIHCUserConfigFileBase(IXmlSchemaHelper xmlSchemaHelper, string flavourType)
        {
            XmlSchemaHelper = xmlSchemaHelper;
            FlavourType = flavourType;
        }

        public IXmlSchemaHelper XmlSchemaHelper { get; private set; }
        public string FlavourType { get; private set; }
        public string InstallDir { get; set; }
        public string CustomerReference { get; set; }
        public Version CurrentVersion { get; set; }
        public string CurrentVersionAsText { get; set; }
        public string ActionSummaryText { get; set; }

        public abstract bool SerializeToFile(string pathToFile, IMasterModel model, StringBuilder errors);

        /// <summary>
        /// Writes the text to the file (making its folder) and waits until the file can be read back; false, with the
        /// reason in <paramref name="errors"/>, when either fails.
        /// </summary>
        protected bool SaveConfigToDiskWithWatchers(string pathToFile, string xml, IMasterModel model, StringBuilder errors)
        {
            try
            {
                var dir = Path.GetDirectoryName(pathToFile);
                if (!string.IsNullOrEmpty(dir) && !Directory.Exists(dir))
                {
                    Directory.CreateDirectory(dir);
                }
                File.WriteAllText(pathToFile, xml, Encoding.UTF8);

                var log = new StringTraceLog();
                var saved = DelayedFileReaderFactory.FileWatcher.WatchForFileToBeCreated(log, pathToFile, "config", 500, 30)
                            && !string.IsNullOrEmpty(DelayedFileReaderFactory.FileReadWaiter.WaitForActiveFile(log, DelayedFileReaderFactory.FileReader, pathToFile, "config", false, 30));
                if (!saved)
                {
                    errors.Append(log);
                }
                return saved;
            }
            catch (Exception ex)
            {
                errors.AppendFormat("The config file [{0}] could not be saved", pathToFile).AppendLine()
                      .AppendLine(ex.ExceptionToDetailsString(true));
                return false;
            }
        }
    }
}

namespace Brarozo.GenHealthCheck.Xml
{
    /// <summary>
    /// Makes the test report (xml) and shows it as html.
    /// </summary>
    public abstract class TestReporterBase
    {
        public virtual XDocument CreateEmptyTestReportDocument()
        {
            return CreateEmptyTestReportDocument(string.Empty);
        }

        public XDocument CreateEmptyTestReportDocument(string flavourType)
        {
            return new XDocument(
                new XDeclaration("1.0", "utf-8", "yes"),
                new XElement(XTestReport.ROOT_NODE,
                    new XAttribute("flavour", flavourType ?? string.Empty),
                    new XAttribute("created", DateTime.Now)));
        }

        public string ReportAllToHtml(IMasterModel model)
        {
            return ToHtml(model.TestReportPacker.GetRawTestsXmlDocument(model));
        }

        public string LoadedTestsReportFromFileToHtml(IMasterModel model, string xmlFilePath)
        {
            return ToHtml(XDocument.Load(xmlFilePath));
        }

        /// <summary>
        /// As above, and keeps a copy of the html as PIHCTestReport.html in <paramref name="tempPath"/>.
        /// </summary>
        public string LoadedTestsReportFromFileToHtml(IMasterModel model, string xmlFilePath, string tempPath)
        {
            var html = LoadedTestsReportFromFileToHtml(model, xmlFilePath);
            Directory.CreateDirectory(tempPath);
            File.WriteAllText(Path.Combine(tempPath, "PIHCTestReport.html"), html);
            return html;
        }

        private static string ToHtml(XDocument report)
        {
            var ns = XTestReport.NS;
            var body = new XElement("table",
                new XElement("tr", new XElement("th", "Test"), new XElement("th", "Status"), new XElement("th", "Result")),
                report.Root.Elements(ns + "test").Select(t => new XElement("tr",
                    new XElement("td", (string)t.Attribute("name")),
                    new XElement("td", (string)t.Attribute("status")),
                    new XElement("td", (string)t.Element(ns + "result_text")))));
            return new XElement("html", new XElement("body", new XElement("h1", "Test report"), body)).ToString();
        }
    }
}

namespace Brarozo.GenHealthCheck.XmlSchema
{
    using System.Collections.Generic;
    using System.ComponentModel.Composition;

    /// <summary>
    /// The schema map a product fills with its embedded schemas.
    /// </summary>
    [Export(typeof(IXmlSchemaHelper))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class XmlSchemaHelper : IXmlSchemaHelper
    {
        private readonly Dictionary<SchemaType, List<AssemblyResourceItem>> _map = new Dictionary<SchemaType, List<AssemblyResourceItem>>();

        public string FlavourType { get; set; }

        public void InitialiseSchemaMap(List<SchemaARISet> sets)
        {
            _map.Clear();
            foreach (var set in sets)
            {
                _map[set.SchemaType] = set.Items;
            }
        }

        /// <summary>
        /// The first schema of that type, or null when the map has none or its assembly was built without it.
        /// </summary>
        public Stream GetSchema(SchemaType schemaType)
        {
            List<AssemblyResourceItem> items;
            if (!_map.TryGetValue(schemaType, out items) || items.Count == 0)
            {
                return null;
            }
            var stream = AssemblyResourceItem.GetResource(items[0].Assembly, items[0].ResourceName);
            return stream == Stream.Null ? null : stream;
        }

        /// <summary>
        /// The schemas of that type, leaving out those their assembly was built without.
        /// </summary>
        public IEnumerable<Stream> GetSchemasForValidation(SchemaType schemaType)
        {
            List<AssemblyResourceItem> items;
            if (!_map.TryGetValue(schemaType, out items))
            {
                yield break;
            }
            foreach (var item in items)
            {
                var stream = AssemblyResourceItem.GetResource(item.Assembly, item.ResourceName);
                if (stream != Stream.Null)
                {
                    yield return stream;
                }
            }
        }

        public SchemaMapView ReadOnlySchemaMap
        {
            get { return new SchemaMapView(_map); }
        }
    }
}

namespace Brarozo.GenHealthCheck.Core
{
    public static class PIHCUniversalConstants
    {
        public static class Defaults
        {
            /// <summary>
            /// Stands for the customer reference of an existing (not trial) installation until the real one is read.
            /// </summary>
            public const string NON_TRIAL_REF = "NON-TRIAL";
        }
    }
}

namespace Brarozo.GenHealthCheck.Core.Extensions
{
    public static class CoreExtensions
    {
        /// <summary>
        /// True for an empty reference and for the placeholders that stand for none ("????-??", "Unregistered",
        /// the non-trial marker).
        /// </summary>
        public static bool IsCompanyRefUnregisteredOrEmpty(this string companyRef)
        {
            if (string.IsNullOrWhiteSpace(companyRef))
            {
                return true;
            }
            var text = companyRef.Trim();
            return text == "????-??"
                   || string.Equals(text, "Unregistered", StringComparison.OrdinalIgnoreCase)
                   || text == Core.PIHCUniversalConstants.Defaults.NON_TRIAL_REF;
        }
    }
}
