using System;
using System.ComponentModel;
using System.ComponentModel.Composition;
using System.ComponentModel.DataAnnotations;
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
    /// Lets the user pick the data folder. Each edit is normalised and written straight into the
    /// user config file.
    /// </summary>
    [Export(), PartCreationPolicy(CreationPolicy.NonShared)]
    public partial class StepNewLanviriaDataDirectoryViewModel : ValidatingSingleStepViewModel<StepNewLanviriaDataDirectoryViewModel>, IDisposable
    {
        #region IDisposable private data...

        private bool _isDisposed = false;
        #endregion

        #region Public Properties

        public string DataDirAdvise1 { get; set; }

        public string DataDirAdvise2 { get; set; }

        public string ProductDataDir { get; set; }

        public string ProductDataDirLabel { get; set; }

        /// <summary>
        /// Pushes the validation state once the view exists, so the Next button is correct before
        /// any edit.
        /// </summary>
        protected override void OnViewLoaded(object view)
        {
            base.OnViewLoaded(view);
            RefreshNavFlags();
        }

        #endregion

        #region Private Properties

        private IStep_NewDataDirectory Step { get; set; }

        private ILanviriaUserConfigFile UserConfigFile { get; set; }

        private string ProductName { get; set; }

        /// <summary>
        /// The getter reads the config file, so a value set elsewhere, for example by the
        /// install-directory step, shows up here.
        /// </summary>
        [Required(ErrorMessage = "The data directory is a mandatory field")]
        public string DataDirectory
        {
            get => UserConfigFile.DataDir;

            set
            {
                // Throws on null. Trailing slashes are removed first so the drive checks below see
                // a bare "C:".
                var valueTrimmed = value.Trim().TrimTrailingSlash();

                // A drive on its own gets its slash back, e.g. "D:" becomes "D:\", giving a rooted
                // path rather than a drive-relative one.
                if (PIHCGlobal.DirPaths.DRIVE_ONLY_PATTERN.IsMatch(valueTrimmed))
                {
                    valueTrimmed = valueTrimmed.AddTrailingSlash();
                }

                // Some source directory paths may begin with drive letter but no '\', we need to add this...
                if (PIHCGlobal.DirPaths.DRIVE_LETER_START_PATTERN.IsMatch(valueTrimmed))
                {
                    // The length guard avoids indexing past the end when the value is exactly two
                    // characters.
                    if (valueTrimmed.Length > 2)
                    {
                        if (valueTrimmed[2] != @"\"[0])
                        {
                            // Example: "D:Data" becomes "D:\Data".
                            valueTrimmed = $@"{valueTrimmed.Substring(0, 2)}\{valueTrimmed.Substring(2)}";
                        }
                    }
                }

                UserConfigFile.DataDir = valueTrimmed;
                this.ProductDataDir = UserConfigFile.DataDir;

                NotifyOfPropertyChange(() => DataDirectory);
                NotifyOfPropertyChange(() => ProductDataDir);

                RefreshNavFlags();
            }
        }

        private void RefreshNavFlags()
        {
            // Notifies validity, copies it to the step, then asks the shell to re-check
            // navigation, in that order, so the Next button sees the updated flag.
            this.NotifyOfPropertyChange(() => HasValidSettings);

            // We need to put this flag in quite often so that it is there when...
            Step.HasValidSettings = HasValidSettings;

            // Refresh nav buttons (so next button agrees with validation state)...
            EventAggregator.PublishOnCurrentThread(AppUIActionMsg.SendRecheckNavStatusMessage(this));
        }

        public bool CanBrowseToDataDirectory => true;

        public void BrowseToDataDirectory()
        {
            if (CanBrowseToDataDirectory)
            {
                using (var dialog = new FolderBrowserDialog())
                {
                    dialog.ShowNewFolderButton = true;
                    dialog.Description = $"Select the data directory for {ProductName}.";

                    // An empty field opens the dialog at the install's default data folder.
                    if (string.IsNullOrWhiteSpace(DataDirectory))
                    {
                        dialog.SelectedPath = Step.Model.ActiveInstall.DefaultDataDir;
                    }
                    else
                    {
                        dialog.SelectedPath = DataDirectory;
                    }

                    DialogResult result = dialog.ShowDialog();

                    // Assigning only when the path differs avoids a redundant normalise and notify
                    // round.
                    if (result == DialogResult.OK && dialog.SelectedPath != DataDirectory)
                    {
                        DataDirectory = dialog.SelectedPath;
                    }
                }
            }
        }

        /// <summary>
        /// Valid only when DataAnnotations reports no errors, such as the Required rule above.
        /// </summary>
        public bool HasValidSettings => !HasErrors;
        #endregion

        #region IDisposable

        ~StepNewLanviriaDataDirectoryViewModel() // the finalizer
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
