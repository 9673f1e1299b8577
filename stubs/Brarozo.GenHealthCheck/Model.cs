// Stand-in for Brarozo.GenHealthCheck (the maker's health-check framework, not in the repository): the contracts of
// the health-check model that a product's parts (016) fill and the wizard (017) shows. Only the members the callers
// use.
using System;
using System.ComponentModel;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml.Linq;
using Brarozo.Generic;
using Brarozo.Generic.Flavour;
using Brarozo.Generic.Model;
using Brarozo.GenHealthCheck.AppProcessing;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.XmlSchema;
using Brarozo.IfxLite;

namespace Brarozo.GenHealthCheck
{
    /// <summary>
    /// What the checks run against: the installer being run, the install being prepared and the tests.
    /// </summary>
    public interface IGenHealthCheckModel : INotifyPropertyChanged
    {
        IActiveInstallInfo ActiveInstall { get; }
        ICurrentInstallerInfo InstallerInfo { get; set; }
        ITestFramework TestFrwx { get; }

        /// <summary>
        /// False when the checks run without the wizard's window.
        /// </summary>
        bool IsInUIMode { get; set; }
    }

    /// <summary>
    /// The wizard's whole model: the health model, the sequence of steps and the report.
    /// </summary>
    public interface IMasterModel : INotifyPropertyChanged
    {
        IGenHealthCheckModel HealthModel { get; }
        ISequenceModel SequenceModel { get; }
        ITestReportPacker TestReportPacker { get; }
        IFlavourInfo Flavour { get; }
        IMsgBoxFactory MsgBoxFactory { get; set; }
        bool AreModelsLoaded { get; }
        string LoadFailureMessage { get; set; }
        bool UseShellOnInstallerLaunch { get; set; }

        /// <summary>
        /// Reads the installer's details and builds the sequence; false, with the reasons in
        /// <paramref name="errors"/>, when that fails.
        /// </summary>
        bool LoadModels(StringBuilder errors);
    }

    /// <summary>
    /// The installer the health check runs for (read from the PIHC config file).
    /// </summary>
    public interface ICurrentInstallerInfo : IHasProductName
    {
        IFlavourInfo Flavour { get; set; }
        IGenHealthCheckModel HealthModel { get; set; }
        Version InstallerVersion { get; set; }
        string MajorVersionText { get; set; }
        string InstallerReleaseText { get; set; }
        Version MinSupportedVersion { get; set; }
        bool CanCleanInstall { get; set; }
        string PIHCDisplayText { get; set; }
        XNode RawConfigDoc { get; set; }
    }

    /// <summary>
    /// The install being prepared.
    /// </summary>
    public interface IActiveInstallInfo
    {
        IGenHealthCheckModel HealthModel { get; set; }
        IPIHCUserConfigFile UserConfigFile { get; set; }
        DetectedStateType InstallTypeAction { get; set; }
        bool ShouldRunHealthCheckOnly { get; set; }
        bool HasAgreedFinalScreen { get; set; }
        string InstallerExeArgs { get; set; }
        string DefaultInstallDir { get; set; }
        string DefaultDataDir { get; set; }
        string SetActionSummaryText();
        void ResetConfiguration();
    }

    /// <summary>
    /// The settings the health check hands to the installer, saved as xml.
    /// </summary>
    public interface IPIHCUserConfigFile
    {
        string InstallDir { get; set; }
        string CustomerReference { get; set; }
        Version CurrentVersion { get; set; }
        string CurrentVersionAsText { get; set; }
        string ActionSummaryText { get; set; }
        bool SerializeToFile(string pathToFile, IMasterModel model, StringBuilder errors);
    }

    public interface IInstallInfoReader
    {
        ICmdLineProvider CmdLine { get; }
        IXmlSchemaHelper XmlSchemaHelper { get; }
        ICurrentInstallerInfo ReadInstallerInfo(StringBuilder errMsg);
        ICurrentInstallerInfo GetBlankInstallerInfo();
        void SaveInstallerInfoToFile(ICurrentInstallerInfo info, string file);
    }

    /// <summary>
    /// The health check's command line.
    /// </summary>
    public interface ICmdLineProvider
    {
        /// <summary>
        /// The PIHC config file the installer hands over, or null when the command line names none.
        /// </summary>
        string PIHCConfigFile { get; }
    }

    public interface ITestReporter
    {
        XDocument CreateEmptyTestReportDocument();
        string ReportAllToHtml(IMasterModel model);
        string LoadedTestsReportFromFileToHtml(IMasterModel model, string xmlFilePath);
        string LoadedTestsReportFromFileToHtml(IMasterModel model, string xmlFilePath, string tempPath);
    }

    public interface ITestReportPacker
    {
        /// <summary>
        /// Every test of the sequence with its status and trace, in an empty report of the reporter.
        /// </summary>
        XDocument GetRawTestsXmlDocument(IMasterModel model);

        /// <summary>
        /// Saves that document as a file and gives its path.
        /// </summary>
        string CopyTestsToXmlFile(IMasterModel model);
    }

    public interface ITestFramework
    {
        /// <summary>
        /// A new builder of the test with that id; GenHealthCheckException when no part exports one.
        /// </summary>
        ITestBuilder GetTestBuilder(ITestId id);

        IPcInfo PcInfo { get; }
    }

    /// <summary>
    /// What the scans found out about this PC.
    /// </summary>
    public interface IPcInfo
    {
        DetectedStateInfo DetectedState { get; }
        void SetDetectedStateData(DetectedStateInfo detectedState);
        void ScanDrivesSimple(ISimpleTraceLog log);
    }

    public class GenHealthCheckException : Exception
    {
        public GenHealthCheckException(string message)
            : base(message)
        {
        }

        public GenHealthCheckException(Exception innerException, string message)
            : base(message, innerException)
        {
        }
    }

    public static class PIHCGlobal
    {
        public static readonly DetectedStateType INSTALL_NEW = DetectedStateType.NewInstall;
        public static readonly DetectedStateType INSTALL_UPGRADE = DetectedStateType.ExistingInstall;
        public static readonly DetectedStateType SHORTCUT_REFRESH = DetectedStateType.ShortcutRefresh;

        public static class DirPaths
        {
            /// <summary>
            /// A drive on its own, e.g. "D:".
            /// </summary>
            public static readonly Regex DRIVE_ONLY_PATTERN = new Regex(@"^[a-zA-Z]:$");

            /// <summary>
            /// A drive followed by more path, e.g. "D:Data" or "D:\Data".
            /// </summary>
            public static readonly Regex DRIVE_LETER_START_PATTERN = new Regex(@"^[a-zA-Z]:\S+");
        }
    }

    public static class InstallType
    {
        public static readonly DetectedStateType New = DetectedStateType.NewInstall;
        public static readonly DetectedStateType NewInstall = DetectedStateType.NewInstall;
        public static readonly DetectedStateType Upgrade = DetectedStateType.ExistingInstall;
        public static readonly DetectedStateType Remove = DetectedStateType.Remove;
    }

    /// <summary>
    /// A message from a step or view to the wizard's shell.
    /// </summary>
    public class AppUIActionMsg
    {
        private AppUIActionMsg(AppUIAction action, object sender)
        {
            Action = action;
            Sender = sender;
        }

        public AppUIAction Action { get; private set; }

        public object Sender { get; private set; }

        /// <summary>
        /// Asks the shell to read the navigation flags (Next/Back) of the current step again.
        /// </summary>
        public static AppUIActionMsg SendRecheckNavStatusMessage(object sender)
        {
            return new AppUIActionMsg(AppUIAction.RecheckNavStatus, sender);
        }

        /// <summary>
        /// Asks the shell to save the config file and start the installer with it.
        /// </summary>
        public static AppUIActionMsg SendRunInstallerWithConfigMessage(object sender)
        {
            return new AppUIActionMsg(AppUIAction.RunInstallerWithConfig, sender);
        }
    }
}

namespace Brarozo.GenHealthCheck.AppProcessing
{
    public enum AppUIAction
    {
        RecheckNavStatus,
        RunInstallerWithConfig
    }

    /// <summary>
    /// The wizard's message bus, with the synchronous publish the steps and views use.
    /// </summary>
    public interface IAppEventAggregator : Caliburn.Micro.IEventAggregator
    {
        void PublishOnCurrentThread(object message);
    }

    public class AppEventAggregator : Caliburn.Micro.EventAggregator, IAppEventAggregator
    {
        /// <summary>
        /// The one bus of the program.
        /// </summary>
        public static readonly AppEventAggregator Current = new AppEventAggregator();

        /// <summary>
        /// Hands the message to every subscriber on this thread before it returns.
        /// </summary>
        public void PublishOnCurrentThread(object message)
        {
            Caliburn.Micro.EventAggregatorExtensions.PublishOnCurrentThreadAsync(this, message).GetAwaiter().GetResult();
        }
    }
}
