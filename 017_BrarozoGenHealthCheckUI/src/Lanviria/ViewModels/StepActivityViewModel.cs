using System;
using System.ComponentModel;
using Brarozo.GenHealthCheck.UI.ViewModels.Steps;
using Brarozo.GenHealthCheck.UI.ViewModels;
using System.ComponentModel.Composition;
using Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels
{
    /// <summary>
    /// The parent level master view for the interminable wizard stuff - will always know what the active
    /// step is and there will show the correct control (or screen in old speech) - typically multiple such activities will
    /// occur in the lifetime of this thang as we run different steps.
    /// 
    /// This is the Lanviria specific version of this model  
    /// </summary>
    [Export(typeof(IStepActivityViewModel))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class StepActivityViewModel : StepActivityViewModelBase, IDisposable
    {
        public StepActivityViewModel()
            : base()
        {
        }

        // Chances are we should be using shared instances of the step view models - but given the iteration demands and the already
        // architected way of working hhitherto people will probably just create ever more compunding steps and therefore memory overhead
        // as we continue to work like this, thus to save the old repeating catching games, we'll just decorate ourselves with the right
        // sort of singletons
        protected override void SetNewActivityView()
        {
            // Keys not listed here fall back to the base's step views, so a new Lanviria step needs
            // a case here.
            switch (CurrentStep.Key)
            {
                case "STEP_INSTALL_DIRECTORY":
                    // Each visit builds a fresh step view model from the current sequence item;
                    // nothing is cached between steps.
                    SingleStepView = new Steps.StepNewLanviriaInstallDirectoryViewModel(CurrentStep);
                    break;

                case "STEP_DATA_DIRECTORY":
                    SingleStepView = new Steps.StepNewLanviriaDataDirectoryViewModel(CurrentStep);
                    break;

                case "STEP_NEW_OR_MIGRATE_DECISION":
                    SingleStepView = new Steps.StepNewOrMigrateDecisionViewModel(CurrentStep);
                    break;

                case "STEP_REMOVE_EXISTING_INSTALL":
                    SingleStepView = new Steps.StepRemoveExistingInstallationViewModel(CurrentStep);
                    break;

                case "STEP_FINAL_SUMMARY":
                    SingleStepView = new Steps.StepFinalSummaryViewModel(CurrentStep);
                    break;

                default:
                    base.SetNewActivityView();
                    break;
            }
        }

        #region IDiposable members...

        private bool _isDisposed = false;
        ~StepActivityViewModel()
        {
            Dispose(false);
        }

        public void Dispose()
        {
            Dispose(true);
            // Finalizer is skipped once disposal has run explicitly.
            GC.SuppressFinalize(this); // <<<<< No finalizer needed as cleanup will never be called FROM the finalizer - EVER
        }

        protected virtual void Dispose(bool disposing)
        {
            // Guard keeps repeated Dispose calls harmless.
            if (!_isDisposed)
            {
                if (disposing)
                {
                    // Free any other managed objects here. 
                }
            }
            _isDisposed = true;
        }

        #endregion

        #region Event Handlers

        /// <summary>
        /// Empty overrides: this model reacts to neither health nor sequence changes.
        /// </summary>
        protected override void OnHealthModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }

        protected override void OnSequenceModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }

        #endregion
    }
}
