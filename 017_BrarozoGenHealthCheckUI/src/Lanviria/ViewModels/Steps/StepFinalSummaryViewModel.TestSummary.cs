/*
 * Builds the final summary screen of a step sequence. The constructor reads the install, flavour
 * and sequence data from the inherited Model, then sorts the tests by status into bindable lists
 * of SummaryTestItemViewModel and fixed count texts. All lists, counts and Has flags are computed
 * once at construction, and the model change handlers are empty, so later test changes do not
 * reach this screen. Only ActionSummaryText, HasAgreedFinalScreen and the install-type flags read
 * the step or the install live on each get. SaveResults hands the whole Model to the test report
 * packer, which writes the results to an XML file.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.Linq;

using Caliburn.Micro;
using Caliburn.Micro.GenHealthCheck.Logging;

using Brarozo.GenHealthCheck.AppProcessing;
using Brarozo.GenHealthCheck.Lanviria;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.TestSteps;
using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.GenHealthCheck.UI.ViewModels;

using Brarozo.Generic.Flavour;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    /// <summary>
    /// MEF creates a new instance for each import because of the NonShared policy, so each summary
    /// snapshot belongs to one screen.
    /// </summary>
    [Export(), PartCreationPolicy(CreationPolicy.NonShared)]
    public class StepFinalSummaryViewModel : SingleStepViewModelBase, IDisposable
    {

        #region IDisposable private data...

        private bool _isDisposed = false;
        #endregion

        #region Constructor/Destructor
        public StepFinalSummaryViewModel(IStep step) : base(step)
        {
            // The as cast yields null for a step of another type, and the next line then throws a
            // NullReferenceException when it reads Model.
            Step = step as IStep_FinalSummary;

            // Step is cast to ISequenceItem to reach the shared model. The config file below must
            // implement ILanviriaUserConfigFile or the following lines throw.
            ActiveInstall = ((ISequenceItem)Step).Model.ActiveInstall;
            InstallerInfo = Model.HealthModel.InstallerInfo as ICurrentInstallerInfo;
            // Flavour is read from InstallerInfo on the health model directly, so it does not
            // depend on the ICurrentInstallerInfo cast above succeeding.
            Flavour = Model.HealthModel.InstallerInfo.Flavour;
            Sequence = Model.SequenceModel;

            var userConfigFile = ActiveInstall.UserConfigFile as ILanviriaUserConfigFile;

            InstallDir = userConfigFile.InstallDir;
            DataDir = userConfigFile.DataDir;
            // Label text follows the product flavour, e.g. "X Data Dir:" when ProductBRAROZO is "X".
            ProductDataDirLabel = $"{Flavour.ProductBRAROZO} Data Dir:";

            var appName = Flavour.ProductBRAROZO;

            RebootWarnLine1 = $"Following the automatic install of .NET Framework (4.8), you will be prompted to RESTART your machine, please carry out this immediately before continuing with the installation; failing to do so will lead to errors.";

            RebootWarnLine2 = $"NOTE: The {appName} installer will re-launch automatically after the RESTART (it may take several minutes); should it fail to launch for any reason, please re-run the {appName} installer as normal.";

            // ToList takes a snapshot of the sequence's tests, so every count and list built from
            // AllTests reflects the tests as they stood when this constructor ran.
            AllTests = Sequence.AllTests.Select(t => t).ToList();

            ListOfSkippedTests = new BindableCollection<SummaryTestItemViewModel>(
               AllTests.GetFilteredTests(TestStatus.Skipped).Select(
                   t => new SummaryTestItemViewModel(t)));

            var tempWarningItemViewModels = new List<SummaryTestItemViewModel>();

            foreach (var item in tempWarningItemViewModels)
            {
                item.ShowRowDetails = true;
            }

            // Warnings are filtered from Sequence.AllTests rather than from the AllTests snapshot,
            // and they are appended after the entries of tempWarningItemViewModels.
            var GenericTestWarnings = Sequence
                .AllTests
                .GetFilteredTests(TestStatus.Warning)
                .Select(t => new SummaryTestItemViewModel(t))
                .ToList();

            var finalCollection = tempWarningItemViewModels.Concat(GenericTestWarnings);

            ListOfWarnings = new BindableCollection<SummaryTestItemViewModel>(finalCollection);

            ListOfFailedTests = new BindableCollection<SummaryTestItemViewModel>(
               AllTests.GetFilteredTests(TestStatus.Failed).Select(
                   t => new SummaryTestItemViewModel(t)));

            // Worked example: 10 tests with 7 passed, 1 failed, 1 warning and 1 skipped give "10
            // Tests completed", "Passed 7", "Failed 1", "Warnings 1" and "Skipped 1".
            TestsCompletedText = $"{AllTests.Count()} Tests completed";
            TestsPassedText = $"Passed {AllTests.GetFilteredTests(TestStatus.Passed).Count}";
            TestsFailedText = $"Failed {ListOfFailedTests.Count}";
            TestsWarningsText = $"Warnings {ListOfWarnings.Count}";
            TestsSkippedText = $"Skipped {ListOfSkippedTests.Count}";

            // The Has flags are plain auto-properties set once here and raise no change
            // notification, so they match the lists only while those lists are not changed after
            // construction.
            HasWarnings = ListOfWarnings.Count != 0;
            HasFailedTests = ListOfFailedTests.Count != 0;
            HasSkippedTests = ListOfSkippedTests.Count != 0;
        }
        #endregion

        #region Public Properties

        private IStep_FinalSummary Step { get; set; }

        private IActiveInstallInfo ActiveInstall { get; set; }

        private ICurrentInstallerInfo InstallerInfo { get; set; }

        private IFlavourInfo Flavour { get; set; }

        private ISequenceModel Sequence { get; set; }

        private IEnumerable<ISingleTest> AllTests { get; set; }

        public string TestsCompletedText { get; private set; }

        public string TestsPassedText { get; private set; }

        public string TestsFailedText { get; private set; }

        public string TestsWarningsText { get; private set; }

        public string TestsSkippedText { get; private set; }

        public string InstallDir { get; private set; }

        public string DataDir { get; private set; }

        public string ProductDataDir { get; private set; }

        public string ProductDataDirLabel { get; private set; }

        /// <summary>
        /// Read from the step on every get; this view model raises no notification when the step's
        /// text changes.
        /// </summary>
        public string ActionSummaryText => Step.ActionSummaryText;

        /// <summary>
        /// Passes straight through to the step, so the agreement is stored on the step and not in
        /// this view model; the setter raises no property change notification.
        /// </summary>
        public bool HasAgreedFinalScreen
        {
            get => Step.HasAgreedFinalScreen;
            set => Step.HasAgreedFinalScreen = value;
        }

        public string RebootWarnLine1 { get; set; }

        public string RebootWarnLine2 { get; set; }

        public BindableCollection<SummaryTestItemViewModel> ListOfWarnings { get; private set; }

        public BindableCollection<SummaryTestItemViewModel> ListOfSkippedTests { get; private set; }

        public BindableCollection<SummaryTestItemViewModel> ListOfFailedTests { get; private set; }

        public bool HasWarnings { get; private set; }

        public bool HasFailedTests { get; private set; }

        public bool HasSkippedTests { get; private set; }

        /// <summary>
        /// The three install-type flags compare ActiveInstall.InstallTypeAction on each read, so at
        /// most one of them is true for a given value.
        /// </summary>
        public bool IsNewInstall => ActiveInstall.InstallTypeAction == InstallType.NewInstall;

        public bool IsUpgradeInstall => ActiveInstall.InstallTypeAction == InstallType.Upgrade;

        public bool IsRemoveInstall => ActiveInstall.InstallTypeAction == InstallType.Remove;

        /// <summary>
        /// Under the Caliburn.Micro naming convention a Can property guards the SaveResults action;
        /// because it is constant true, the action is always enabled.
        /// </summary>
        public bool CanSaveResults => true;

        public void SaveResults()
        {
            if (CanSaveResults)
                Model.TestReportPacker.CopyTestsToXmlFile(Model);
        }

        #endregion

        #region IDisposable

        ~StepFinalSummaryViewModel() // the finalizer
        {
            // Do not re-create Dispose clean-up code here.
            // Calling Dispose(false) is optimal in terms of
            // readability and maintainability.
            Dispose(false);
        }

        // This code added to correctly implement the disposable pattern.
        public void Dispose()
        {
            // Dispose(true) runs first, then SuppressFinalize stops the finalizer from calling
            // Dispose(false) again for this object.
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (!_isDisposed)
            {
                if (disposing)
                {
                   
                }
            }

            // The flag is set whether or not this call did any work, so later calls skip the
            // disposing branch.
            _isDisposed = true;
        }
        #endregion

        #region VM master event handlers...

        /// <summary>
        /// These handlers are left empty, so changes on the master, health or sequence models or on
        /// the step data after construction do not rebuild the summary.
        /// </summary>
        protected override void OnMasterModelPropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {

        }

        protected override void OnHealthModelPropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {

        }

        protected override void OnSequenceModelPropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {

        }

        protected override void OnStepDataPropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {

        }

        #endregion

    }
}
