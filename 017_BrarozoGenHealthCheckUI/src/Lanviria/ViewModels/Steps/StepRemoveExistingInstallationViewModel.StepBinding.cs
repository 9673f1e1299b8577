/*
 * Provides the view model for the remove-existing-installation step. The constructor keeps the
 * step cast to IStep_RemoveExistingInstallation. The rest of the class is the disposable pattern
 * and a set of empty change handlers. As a result, no change on the step data or on the master,
 * health or sequence models updates this view model after it is built.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Composition;

using Caliburn.Micro;
using Caliburn.Micro.GenHealthCheck.Logging;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.UI.Framework;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    /// <summary>
    /// Internal, and exported to MEF with the NonShared policy, so each import gets its own
    /// instance.
    /// </summary>
    [Export(), PartCreationPolicy(CreationPolicy.NonShared)]
    internal class StepRemoveExistingInstallationViewModel : ValidatingSingleStepViewModel<StepRemoveExistingInstallationViewModel>, IDisposable
    {
        #region IDisposable private data...

        private bool _isDisposed = false;
        #endregion

        #region Constructor/Destructor
        public StepRemoveExistingInstallationViewModel(IStep step) : base(step)
        {
            // The as cast leaves Step null rather than throwing when the step is of another type.
            Step = step as IStep_RemoveExistingInstallation;
        }
        #endregion

        #region Properties

        private IStep_RemoveExistingInstallation Step { get; set; }
        #endregion

        #region IDisposable

        ~StepRemoveExistingInstallationViewModel() // the finalizer
        {
            Dispose(false);
        }

        // This code added to correctly implement the disposable pattern.
        public void Dispose()
        {
            // Calls Dispose with disposing set to true, then SuppressFinalize removes the object
            // from finalization so Dispose(false) does not run later.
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

            // The flag is set on every call, so a repeated Dispose finds it already set and skips
            // the disposing branch.
            _isDisposed = true;
        }
        #endregion

        #region Step master event handlers...

        /// <summary>
        /// Left empty, so this view model passes no step data change on to the view.
        /// </summary>
        protected override void OnStepDataPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }
        #endregion

        #region VM master event handlers...

        /// <summary>
        /// The model handlers are also empty, so changes on the master, health or sequence models
        /// leave this view model untouched.
        /// </summary>
        protected override void OnMasterModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }

        protected override void OnHealthModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }

        protected override void OnSequenceModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {

        }
        #endregion

        #region Event/Message handlers
        #endregion
    }
}
