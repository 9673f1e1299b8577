using System;
using System.ComponentModel.Composition;

using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.GenHealthCheck.UI.ViewModels.Steps;

namespace Brarozo.GenHealthCheck.UI.ViewModels
{
    /// <summary>
    /// Shared, so one instance serves every step and replaces SingleStepView each time a step's
    /// view is set.
    /// </summary>
    [Export(typeof(IStepActivityViewModel))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class StepActivityViewModel : StepActivityViewModelBase, IDisposable
    {
        //
        //Derived types that need to do their own activity actions.
        //
        protected override void SetNewActivityView()
        {
            // Step keys that need Lanviria-specific screens are matched here. Any other key falls
            // back to the base class, so a new key needs a case only if it needs its own screen.
            switch (CurrentStep.Key)
            {
                case "STEP_INSTALL_DIRECTORY":
                    SingleStepView = new StepNewLanviriaInstallDirectoryViewModel(CurrentStep);
                    break;

                case "STEP_DATA_DIRECTORY":
                    SingleStepView = new StepNewLanviriaDataDirectoryViewModel(CurrentStep);
                    break;

                case "STEP_FINAL_SUMMARY":
                    SingleStepView = new StepFinalSummaryViewModel(CurrentStep);
                    break;

                default:
                    base.SetNewActivityView();
                    break;
            }
        }

        #region IDisposable Members
        bool _isDisposed = false;
        ~StepActivityViewModel()
        {
            Dispose(false);
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Repeated calls do nothing after the first, because the flag is checked first.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!_isDisposed)
            {
                if (disposing)
                {
                    // Dispose items
                }

                // Clean up unmanaged resources
            }

            _isDisposed = true;
        }
        #endregion

        /// <summary>
        /// Left empty: this view model does not react to health or sequence model changes.
        /// </summary>
        protected override void OnHealthModelPropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {
        }

        protected override void OnSequenceModelPropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {
        }
    }
}
