/*
 * Supplies the title text for the shared title view. The text is rebuilt on every read from the
 * loaded models, with a fixed fallback before they load. A change notification is raised when the
 * master model reports that AreModelsLoaded changed, so the bound title can switch from the
 * fallback. The dispose members release nothing and only set a flag.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Composition;
using System.Linq;
using System.Text;

using Brarozo.GenHealthCheck.Lanviria;
using Brarozo.GenHealthCheck.UI.Framework;

namespace Brarozo.GenHealthCheck.UI.ViewModels
{
    [Export(typeof(ITitleView))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class TitleViewModel : ScreenEx, IDisposable, ITitleView
    {
        public string AppTitle
        {
            get
            {
                StringBuilder sb = new StringBuilder();

                // For example, with product name "Lanviria" and major version text "5", this gives
                // "Lanviria Install Wizard for v5". When only the health check is set to run, it
                // gives "Lanviria Pre-Install Check for v5".
                if (Model.AreModelsLoaded == true)
                {
                    ILanviriaCurrentInstallerInfo installerInfo = Model.HealthModel.InstallerInfo as ILanviriaCurrentInstallerInfo;
                    IActiveInstallInfo active = Model.HealthModel.ActiveInstall;

                    string productName = installerInfo.ProductName;

                    //
                    //For now we're using the installer flag because we know what it is also carries thru into the check app
                    //
                    if (!active.ShouldRunHealthCheckOnly)
                    {
                        sb.AppendFormat("{0} Install Wizard for v{1}", productName, installerInfo.MajorVersionText);
                    }
                    else
                    {
                        sb.AppendFormat("{0} Pre-Install Check for v{1}", productName, installerInfo.MajorVersionText);
                    }
                }
                else
                {
                    // Fallback used until the models are loaded, since the branch above needs
                    // installer data.
                    sb.Append("Lanviria Install Wizard");
                }

                return sb.ToString();
            }
        }

        #region IDisposable Members
        /// <summary>
        /// Set by both the finalizer path and the explicit Dispose path, so a second call does no
        /// work.
        /// </summary>
        bool _isDisposed = false;
        ~TitleViewModel()
        {
            Dispose(false);
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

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

        protected override void OnMasterModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            // Any other master-model property change is ignored here.
            if (e.PropertyName.Equals("AreModelsLoaded"))
            {
                NotifyOfPropertyChange(() => AppTitle);
            }
        }

        protected override void OnHealthModelPropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {
        }

        protected override void OnSequenceModelPropertyChanged(object sender, System.ComponentModel.PropertyChangedEventArgs e)
        {
        }
    }
}
