using System;
using System.ComponentModel;
using System.ComponentModel.Composition;
using System.ComponentModel.DataAnnotations;
using System.IO;
using System.Text.RegularExpressions;
using System.Windows.Forms;

using Caliburn.Micro;
using Caliburn.Micro.GenHealthCheck.Logging;

using Brarozo.GenHealthCheck.AppProcessing;
using Brarozo.GenHealthCheck.Lanviria;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.IfxLite;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    /// <summary>
    /// Lets the user pick the install folder. Setting it also resets the data folder beneath it.
    /// </summary>
    [Export(), PartCreationPolicy(CreationPolicy.NonShared)]
    public partial class StepNewLanviriaInstallDirectoryViewModel : ValidatingSingleStepViewModel<StepNewLanviriaInstallDirectoryViewModel>, IDisposable
    {
        #region IDisposable private data...

        /// <summary>
        /// Local copies of the drive patterns. The first matches only "X:". The second matches a
        /// drive followed by non-space text.
        /// </summary>
        private readonly Regex DRIVE_ONLY_PATTERN = new Regex(@"^[a-zA-Z]:$");
        private readonly Regex DRIVE_LETER_START_PATTERN = new Regex(@"^[a-zA-Z]:\S+");

        private bool _isDisposed = false;
        #endregion

        #region Constructor / Destructor
        #endregion

        #region Public Properties

        protected override void OnViewLoaded(object view)
        {
            base.OnViewLoaded(view);
            RefreshNavFlags();
        }
        #endregion

        #region Private Properties

        private IStep_NewInstallDirectory Step { get; set; }

        private ILanviriaUserConfigFile UserConfigFile { get; set; }

        private string ProductName { get; set; }

        [Required(ErrorMessage = "The installation directory is a mandatory field")]
        [PathValidator(MustPathBeRooted=true)]
        public string InstallDirectory
        {
            get => UserConfigFile.InstallDir;

            set
            {
                // Throws on null. Trailing slashes are removed first so "C:\" becomes "C:" and is
                // caught below.
                var valueTrimmed = value.Trim().TrimTrailingSlash();

                if (DRIVE_ONLY_PATTERN.IsMatch(valueTrimmed))
                {
                    // A drive on its own becomes a product folder, e.g. "C:" becomes "C:\Lanviria".
                    valueTrimmed = valueTrimmed + @"\" + "Lanviria"; 
                }

                // Some source directory paths may begin with drive letter but no '\', we need to add this...
                if (DRIVE_LETER_START_PATTERN.IsMatch(valueTrimmed))
                {
                    // The pattern requires at least one character after the colon, so index 2
                    // always exists. Example: "C:Apps" becomes "C:\Apps".
                    if (valueTrimmed[2] != @"\"[0])
                    {
                        valueTrimmed = $@"{valueTrimmed.Substring(0,2)}\{valueTrimmed.Substring(2)}";
                    }
                }

                UserConfigFile.InstallDir = valueTrimmed;
                // Any data folder chosen earlier is overwritten, e.g. "C:\Lanviria" gives
                // "C:\Lanviria\Lanviria Data".
                UserConfigFile.DataDir = Path.Combine(UserConfigFile.InstallDir, "Lanviria Data");

                NotifyOfPropertyChange(() => InstallDirectory);

                RefreshNavFlags();
            }
        }

        /// <summary>
        /// Order matters: the step flag must be updated before the navigation re-check message is
        /// published.
        /// </summary>
        private void RefreshNavFlags()
        {
            this.NotifyOfPropertyChange(() => HasValidSettings);

            // We need to put this flag in quite often so that it is there when...
            Step.HasValidSettings = HasValidSettings;

            // Refresh nav buttons (so next button agrees with validation state)...
            EventAggregator.PublishOnCurrentThread(AppUIActionMsg.SendRecheckNavStatusMessage(this));
        }

        public bool CanBrowseToInstallDirectory => true;

        public void BrowseToInstallDirectory()
        {
            if (CanBrowseToInstallDirectory)
            {
                using (var dialog = new FolderBrowserDialog())
                {
                    dialog.ShowNewFolderButton = true;
                    dialog.Description = $"Select the installation directory for {ProductName}.";

                    // An empty field opens the dialog at the install's default folder.
                    if (string.IsNullOrWhiteSpace(InstallDirectory))
                    {
                        dialog.SelectedPath = Step.Model.ActiveInstall.DefaultInstallDir;
                    }
                    else
                    {
                        dialog.SelectedPath = InstallDirectory;
                    }

                    DialogResult result = dialog.ShowDialog();

                    if (result == DialogResult.OK && dialog.SelectedPath != InstallDirectory)
                    {
                        InstallDirectory = dialog.SelectedPath;
                    }
                }
            }
        }

        public bool HasValidSettings => !HasErrors;
        #endregion

        #region IDisposable

        ~StepNewLanviriaInstallDirectoryViewModel() // the finalizer
        {
            // Do not re-create Dispose clean-up code here.
            // Calling Dispose(false) is optimal in terms of
            // readability and maintainability.
            Dispose(false);
        }

        // This code added to correctly implement the disposable pattern.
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
                    // No managed resources API to dispose of ...
                }
            }

            _isDisposed = true;
        }
        #endregion

        #region VM master event handlers...

        protected override void OnMasterModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }

        protected override void OnHealthModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            this.NotifyOfPropertyChange(() => HasValidSettings);

            // We need to put this flag in quite often so that it is there when...
            Step.HasValidSettings = HasValidSettings;
        }

        protected override void OnSequenceModelPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            
        }

        protected override void OnStepDataPropertyChanged(object sender, PropertyChangedEventArgs e)
        {
        }

        #endregion
    }
}
