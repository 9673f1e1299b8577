using System;
using System.Windows;
using Brarozo.GenHealthCheck.UI.ViewModels.Steps;
using Brarozo.GenHealthCheck.UI.ViewModels;
using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.GenHealthCheck.Sequence;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    /// <summary>
    /// Our Lanviria view model for the final summary dialog
    /// </summary>
    public class StepFinalSummaryViewModel : StepFinalSummaryViewModelBase, IDisposable
    {
        #region Constructor and Dispose logic

        /// <summary>
        /// Polling manager comes from the base and is released in Dispose.
        /// </summary>
        public StepFinalSummaryViewModel(ISequenceItem c) : base(c)
        {
        }

        // Helper to release resources we acquire in this view model or those aquired on our behalf by our super class StepFinalSummaryViewModelBase
        ~StepFinalSummaryViewModel()
        {
            Dispose(false);
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this); // <<<<< No finalizer needed as cleanup will never be called FROM the finalizer - EVER
        }

        protected virtual void Dispose(bool disposing)
        {
            if (!this.IsDisposed)
            {
                if (disposing)
                {
                    // Free any other managed objects here.
                    if (ServerPollingManager != null)
                    {
                        // Cleared after disposal so a second Dispose does not dispose it again.
                        ServerPollingManager.Dispose();
                        ServerPollingManager = null;
                    }
                }
            }
            // Set even on the finalizer path so cleanup runs once at most.
            this.IsDisposed = true;
        }

        private bool IsDisposed = false;

        #endregion
    }
}
