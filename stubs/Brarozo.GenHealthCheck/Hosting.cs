// Stand-in for Brarozo.GenHealthCheck (the maker's health-check framework, not in the repository): the framework's
// own MEF parts that hold the model together: the health model, the master model (which saves the installer's config
// file when the sequence asks to run the installer), the test framework (test builders by id), what is known about
// the PC, the report packer and the command line.
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;
using System.Threading.Tasks;
using System.Windows;
using System.Xml.Linq;
using Brarozo.Generic.Flavour;
using Brarozo.GenHealthCheck.AppProcessing;
using Brarozo.Generic.Model;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.XmlSchema.Common.v1_0;
using Brarozo.IfxLite;
using Caliburn.Micro;

namespace Brarozo.GenHealthCheck.Model
{
    [Export(typeof(IGenHealthCheckModel))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class GenHealthCheckModel : PropertyChangedBase, IGenHealthCheckModel
    {
        private ICurrentInstallerInfo _installerInfo;

        [ImportingConstructor]
        public GenHealthCheckModel(IActiveInstallInfo activeInstall, ITestFramework testFrwx)
        {
            ActiveInstall = activeInstall;
            ActiveInstall.HealthModel = this;
            TestFrwx = testFrwx;
            IsInUIMode = true;
        }

        public IActiveInstallInfo ActiveInstall { get; private set; }

        public ICurrentInstallerInfo InstallerInfo
        {
            get { return _installerInfo; }
            set
            {
                _installerInfo = value;
                NotifyOfPropertyChange(() => InstallerInfo);
            }
        }

        public ITestFramework TestFrwx { get; private set; }

        public bool IsInUIMode { get; set; }
    }

    [Export(typeof(ITestFramework))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class TestFramework : ITestFramework
    {
        private readonly IEnumerable<Lazy<ITestBuilder, ITestIdMetadata>> _builders;

        [ImportingConstructor]
        public TestFramework([ImportMany] IEnumerable<Lazy<ITestBuilder, ITestIdMetadata>> builders)
        {
            _builders = builders;
            PcInfo = new PcInfo();
        }

        public IPcInfo PcInfo { get; private set; }

        /// <summary>
        /// A fresh builder (a clone of the exported one) for each call, so each test added has its own handler.
        /// </summary>
        public ITestBuilder GetTestBuilder(ITestId id)
        {
            var builder = _builders.FirstOrDefault(b => string.Equals(b.Metadata.TestName, id.Name, StringComparison.Ordinal));
            if (builder == null)
            {
                throw new GenHealthCheckException(string.Format("No test builder is exported for the test [{0}]", id.Name));
            }
            return builder.Value.Clone();
        }
    }

    public class PcInfo : IPcInfo
    {
        public PcInfo()
        {
            DetectedState = new DetectedStateInfo();
        }

        public DetectedStateInfo DetectedState { get; private set; }

        public void SetDetectedStateData(DetectedStateInfo detectedState)
        {
            DetectedState = detectedState;
        }

        /// <summary>
        /// Traces each drive: name, type, and free/total space when it is ready.
        /// </summary>
        public void ScanDrivesSimple(ISimpleTraceLog log)
        {
            foreach (var drive in DriveInfo.GetDrives())
            {
                try
                {
                    if (drive.IsReady)
                    {
                        log.TraceMessage("Drive [{0}] {1}: {2:N0} of {3:N0} bytes free", drive.Name, drive.DriveType, drive.AvailableFreeSpace, drive.TotalSize);
                    }
                    else
                    {
                        log.TraceMessage("Drive [{0}] {1}: not ready", drive.Name, drive.DriveType);
                    }
                }
                catch (IOException ex)
                {
                    log.TraceMessage("Drive [{0}]: {1}", drive.Name, ex.Message);
                }
                catch (UnauthorizedAccessException ex)
                {
                    log.TraceMessage("Drive [{0}]: {1}", drive.Name, ex.Message);
                }
            }
        }
    }

    [Export(typeof(ITestReportPacker))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class TestReportPacker : ITestReportPacker
    {
        private readonly ITestReporter _reporter;

        [ImportingConstructor]
        public TestReportPacker(ITestReporter reporter)
        {
            _reporter = reporter;
            ReportFilePath = Path.Combine(Path.GetTempPath(), "PIHCTestReport.xml");
        }

        /// <summary>
        /// Where CopyTestsToXmlFile saves the report (the temp folder unless set).
        /// </summary>
        public string ReportFilePath { get; set; }

        public XDocument GetRawTestsXmlDocument(IMasterModel model)
        {
            var ns = XTestReport.NS;
            var doc = _reporter.CreateEmptyTestReportDocument();
            foreach (var test in model.SequenceModel.AllTests)
            {
                doc.Root.Add(new XElement(ns + "test",
                    new XAttribute("id", test.Id.Name),
                    new XAttribute("name", test.Name),
                    new XAttribute("status", test.Status),
                    new XAttribute("result_code", test.ResultCode),
                    new XElement(ns + "result_text", test.ResultText ?? string.Empty),
                    new XElement(ns + "trace_log", test.CurrentTestRun.TraceLog.ToString())));
            }
            return doc;
        }

        public string CopyTestsToXmlFile(IMasterModel model)
        {
            GetRawTestsXmlDocument(model).Save(ReportFilePath);
            return ReportFilePath;
        }
    }

    /// <summary>
    /// The run-installer step's request is heard here: the health check's settings are saved with the test report into
    /// the installer's config file, the one the command line names (the installer itself, Windows Installer, is not
    /// started here).
    /// </summary>
    [Export(typeof(IMasterModel))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class MasterModel : PropertyChangedBase, IMasterModel, IHandle<AppUIActionMsg>
    {
        private readonly IInstallInfoReader _reader;
        private bool _areModelsLoaded;
        private IMsgBoxFactory _msgBoxFactory;

        [ImportingConstructor]
        public MasterModel(IGenHealthCheckModel healthModel, IInstallInfoReader reader, ISequenceModel sequenceModel, ITestReportPacker testReportPacker)
        {
            HealthModel = healthModel;
            _reader = reader;
            SequenceModel = sequenceModel;
            TestReportPacker = testReportPacker;
            AppEventAggregator.Current.SubscribeOnPublishedThread(this);
        }

        /// <summary>
        /// Only a step of this model's own sequence is heard; a config file that cannot be saved is shown.
        /// </summary>
        public Task HandleAsync(AppUIActionMsg message, CancellationToken cancellationToken)
        {
            var step = message.Sender as ISequenceItem;
            if (message.Action == AppUIAction.RunInstallerWithConfig && step != null && step.Model == HealthModel)
            {
                var errors = new StringBuilder();
                if (!HealthModel.ActiveInstall.UserConfigFile.SerializeToFile(_reader.CmdLine.PIHCConfigFile, this, errors))
                {
                    MsgBoxFactory.Show(errors.ToString(), "The installer's configuration was not saved", MessageBoxButton.OK, MessageBoxImage.Error);
                }
            }
            return Task.FromResult(0);
        }

        public IGenHealthCheckModel HealthModel { get; private set; }
        public ISequenceModel SequenceModel { get; private set; }
        public ITestReportPacker TestReportPacker { get; private set; }
        public IFlavourInfo Flavour { get; private set; }
        public string LoadFailureMessage { get; set; }
        public bool UseShellOnInstallerLaunch { get; set; }

        /// <summary>
        /// The WPF message box unless set (made on first use, so the model also works without WPF).
        /// </summary>
        public IMsgBoxFactory MsgBoxFactory
        {
            get { return _msgBoxFactory ?? (_msgBoxFactory = new Brarozo.IfxLite.MsgBox.Wpf.MsgBoxFactory()); }
            set { _msgBoxFactory = value; }
        }

        public bool AreModelsLoaded
        {
            get { return _areModelsLoaded; }
            private set
            {
                _areModelsLoaded = value;
                NotifyOfPropertyChange(() => AreModelsLoaded);
            }
        }

        public bool LoadModels(StringBuilder errors)
        {
            try
            {
                var info = _reader.ReadInstallerInfo(errors);
                if (info == null)
                {
                    return false;
                }
                info.HealthModel = HealthModel;
                HealthModel.InstallerInfo = info;
                Flavour = info.Flavour;
                SequenceModel.InitialiseItem();
                AreModelsLoaded = true;
                return true;
            }
            catch (Exception ex)
            {
                errors.AppendLine(ex.ExceptionToDetailsString(true));
                return false;
            }
        }
    }
}

namespace Brarozo.GenHealthCheck.Framework
{
    /// <summary>
    /// The health check's command line: /PIHC_CONFIG="file" names the PIHC config file the installer hands over.
    /// </summary>
    [Export(typeof(ICmdLineProvider))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class CmdLineProvider : ICmdLineProvider
    {
        public CmdLineProvider()
        {
            Args = new CommandLineArgs(Environment.GetCommandLineArgs());
        }

        public CommandLineArgs Args { get; private set; }

        public string PIHCConfigFile
        {
            get { return Args["PIHC_CONFIG"]; }
        }
    }
}
