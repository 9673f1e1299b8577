using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.GenHealthCheck.UI.ViewModels;
using Caliburn.Micro;
using System.ComponentModel.Composition;
using Brarozo.GenHealthCheck.Lanviria;
using System.Windows;
using System.Text;
using System.Diagnostics;
using Brarozo.Generic.Flavour;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels
{
    [Export(typeof(IShell))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class ShellViewModel : ShellViewModelBase
    {
        /// <summary>
        /// Called when our base wants us to asynchronously load the primary data models up
        /// </summary>
        public override System.Collections.Generic.IEnumerable<IResult> LoadDataModels()
        {
            // Model loading runs inside a result so the base can schedule it; failures are
            // reported through LoadFailureMessage, not by throwing.
            yield return new DelegateResult(() =>
            {
                var sb = new StringBuilder();
                var ok = Model.LoadModels( sb );
                if (!ok)
                {
                    // The text gathered during loading becomes the message shown for the failure.
                    Model.LoadFailureMessage = sb.ToString();
                }
                else
                {
                    // Things are OK, form the title now we know the flavour and it has a title template

                    var lanviriaInstallerInfo = Model.HealthModel.InstallerInfo as ILanviriaCurrentInstallerInfo;
                    // This cast result is not used below.
                    var flavourInfo = lanviriaInstallerInfo.Flavour as FlavourInfo;

                    // Title example: a product name of "Lanviria" gives "Lanviria Install Wizard".
                    var appTitle = string.Format("{0} Install Wizard", lanviriaInstallerInfo.Flavour.ProductBRAROZO);

                    DisplayName = appTitle;

                    // Set only when loading succeeded, so the shell is used at launch only with
                    // loaded models.
                    MasterModel.UseShellOnInstallerLaunch = true;
                }
            });
        }

        #region Properties

        /// <summary>
        /// For binding
        /// </summary>
        public string TermsAndConditionsUrl
        {
            get
            {
                // Read straight from the flavour each time, so the value follows the loaded
                // flavour.
                return Model.Flavour.TermsAndConditionsUrl;
            }
            // Setter exists only so two-way binding works; the value is dropped.
            set
            {
                // Nothing much to do as the flavour is fixed
                // By definition the new value will be the same as existing so just ignore
            }
        }

        /// <summary>
        /// Bound to the single UI element using us as DataContext which is the home page only
        /// </summary>
        public bool HasAgreedLicence { get; set; }

        #endregion

        #region Actions

        /// <summary>
        /// Just leeds a web page up
        /// </summary>
        public void ShowTsAndCsAsWebLink()
        {
            // Just launch the flavour's link to the web browser and take no more action

            try
            {
                // Hands the URL to the shell, which opens it in the default browser.
                Process.Start(TermsAndConditionsUrl);
            }
            catch
            {
                // Ouch - finding the browser didn't work - warn he/she
                var sb = new StringBuilder();
                // Any launch failure, whatever its cause, gets the same short warning.
                sb.AppendLine("Unable to launch web browser.").AppendLine();

                Model.MsgBoxFactory.Show(sb.ToString(), "Web Link Error", MessageBoxButton.OK, MessageBoxImage.Warning);
            }
        }

        #endregion
    }
}
