/*
 * Binds the new-or-migrate choice screen to its step. UsingNewInstall and UsingExistingDirectories
 * read and write the step's own values, and each real change re-raises HasValidSettings and
 * publishes a recheck-navigation message so navigation can re-evaluate. HasValidSettings combines
 * the base class validation errors with the step's own check. Changes on the step data or the
 * health model re-raise all three bound properties, while InstallDir and DataDir are copied only
 * once, in the constructor.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Composition;
using Caliburn.Micro;
using Caliburn.Micro.GenHealthCheck.Logging;

using Brarozo.GenHealthCheck.AppProcessing;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.Generic.Flavour;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    [Export(), PartCreationPolicy(CreationPolicy.NonShared)]
    public class StepNewOrMigrateDecisionViewModel : ValidatingSingleStepViewModel<StepNewOrMigrateDecisionViewModel>, IDisposable
    {
        #region IDisposable private data...

        private bool _isDisposed = false;
        #endregion

        #region Constructor/Destructor
        public StepNewOrMigrateDecisionViewModel(IStep step) : base(step)
        {
            // A step of another type leaves Step null, and the next line then throws.
            Step = step as IStep_NewOrMigrateDecision;
            
            // The null-conditional reads leave both paths null when the step has no InstallDir
            // object, and they are not refreshed after construction.
            InstallDir = Step.InstallDir?.InstallDir;
            DataDir = Step.InstallDir?.DataDir; 
        }
        #endregion

        #region Properties

        private IStep_NewOrMigrateDecision Step { get; set; }
        public string InstallDir { get; set; }
        public string DataDir { get; set; }

        public bool UsingNewInstall
        {
            get => Step.UsingNewInstall;

            set
            {
                // The equality check stops a rebind of the same value from firing notifications
                // and a navigation recheck.
                if (Step.UsingNewInstall != value)
                {
                    Step.UsingNewInstall = value;
                    NotifyOfPropertyChange(() => UsingNewInstall);
                    RefreshNavFlags();
                }
            }
        }

        public bool UsingExistingDirectories
        {
            get => Step.UsingExistingDirectories;

            set
            {
                if (Step.UsingExistingDirectories != value)
                {
                    Step.UsingExistingDirectories = value;
                    NotifyOfPropertyChange(() => UsingExistingDirectories);
                    RefreshNavFlags();
                }
            }
        }

        /// <summary>
        /// True only when the base validation reports no errors and the step itself reports valid
        /// settings.
        /// </summary>
        public bool HasValidSettings => !HasErrors && Step.HasValidSettings;


        private void RefreshNavFlags()
        {
            // HasValidSettings is re-raised first, then a recheck-navigation message is published
            // on the current thread through the event aggregator.
            this.NotifyOfPropertyChange(() => HasValidSettings);
            EventAggregator.PublishOnCurrentThread(AppUIActionMsg.SendRecheckNavStatusMessage(this));
        }
        #endregion

        #region IDisposable

        ~StepNewOrMigrateDecisionViewModel() // the finalizer
        {
            Dispose(false);
        }

        // This code added to correctly implement the disposable pattern.
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        private void Dispose(bool disposing)
        {
            if (!_isDisposed)
            {
                if (disposing)
                {
                    // No managed objects to dispose of here.
                }
            }

            _isDisposed = true;
        }
        #endregion

        #region Step master event handlers...

        /// <summary>
        /// Step data can change outside this view model, so the bound properties are re-raised and
        /// the getters pull fresh values from the step.
        /// </summary>
        protected override void OnStepDataPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            RefreshLocalProperties();
        }

        #endregion

        #region VM master event handlers...

        protected override void OnMasterModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }

        /// <summary>
        /// Health model changes trigger the same refresh as step data changes.
        /// </summary>
        protected override void OnHealthModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            RefreshLocalProperties();
        }

        /// <summary>
        /// Only raises notifications; the values themselves are always read from the step by the
        /// getters.
        /// </summary>
        private void RefreshLocalProperties()
        {
            this.NotifyOfPropertyChange(() => UsingNewInstall);
            this.NotifyOfPropertyChange(() => UsingExistingDirectories);
            this.NotifyOfPropertyChange(() => HasValidSettings);
        }

        protected override void OnSequenceModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {

        }
        #endregion

        #region Event/Message handlers
        #endregion
    }
}
