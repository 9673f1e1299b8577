/*
 * Supplies the window title text for the Lanviria installer as one shared exported part. AppTitle
 * is rebuilt on every read from the master model. Before the models load it is a fixed generic
 * title; after they load it joins the product name and major version and says Install Wizard or
 * Pre-Install Check, depending on whether the active install runs only the health check. Because
 * the text is computed rather than stored, the master model handler must raise a change
 * notification for AppTitle so bindings read it again.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Composition;
using System.Text;
using Brarozo.GenHealthCheck.Lanviria;
using Brarozo.GenHealthCheck.UI.ViewModels;
using Caliburn.Micro;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels
{
    /// <summary>
    /// Lanviria specific version of the title text view
    /// </summary>
    [Export(typeof(ITitleView))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class TitleViewModel : ScreenEx, IDisposable, ITitleView
    {
        #region Constructor

        // Default - nothing yet doing - CM will hook it up
        public TitleViewModel()
            : base()
        {
        }

        #endregion

        #region IDiposable members...

        /// <summary>
        /// Set by the first Dispose call; later calls skip the disposing branch.
        /// </summary>
        private bool _isDisposed = false;

        ~TitleViewModel()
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

        #region Properties

        public string AppTitle
        {
            get
            {
                var sb = new StringBuilder();

                // Until the models are loaded, neither the installer info nor the active install
                // is read, so the early title cannot depend on them.
                if (Model.AreModelsLoaded)
                {
                    // Precondition: the installer info must be the Lanviria kind, because the
                    // result of this cast is used without a null check.
                    var lanviriaInstallerInfo = Model.HealthModel.InstallerInfo as ILanviriaCurrentInstallerInfo;
                    var activeInstallInfo = Model.HealthModel.ActiveInstall;
                    var productName = lanviriaInstallerInfo.ProductName;

                    // Health-check-only runs say "Pre-Install Check" instead of "Install Wizard",
                    // e.g. "Lanviria Pre-Install Check for v9".
                    if (!activeInstallInfo.ShouldRunHealthCheckOnly)
                    {
                        sb.AppendFormat("{0} Install Wizard for v{1}", productName, lanviriaInstallerInfo.MajorVersionText);
                    }
                    else
                    {
                        sb.AppendFormat("{0} Pre-Install Check for v{1}", productName, lanviriaInstallerInfo.MajorVersionText);
                    }
                }
                else
                {
                    sb.Append("BRAROZO Install Wizard");
                }

                return sb.ToString();
            }
        }
        #endregion

        #region Event Handlers

        protected override void OnMasterModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            // Only AreModelsLoaded triggers a refresh, and the name match is exact and
            // case-sensitive.
            if (e.PropertyName.Equals("AreModelsLoaded"))
            {
                NotifyOfPropertyChange(() => AppTitle);
            }
        }

        /// <summary>
        /// Changes to the health and sequence models do not alter the title, so these handlers do
        /// nothing.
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
