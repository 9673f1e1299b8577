/*
 * Supplies the shared shell view model, whose data-loading sequence is one deferred step. That
 * step loads the models; on failure it stores the collected error text and stops, and on success
 * it sets the window title from the installer's flavour and turns on the shell-on-launch flag.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.Text;

using Caliburn.Micro;
using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.GenHealthCheck.UI.ViewModels.Steps;
using Brarozo.Generic.Flavour;
using Brarozo.GenHealthCheck.Lanviria;

namespace Brarozo.GenHealthCheck.UI.ViewModels
{
    [Export(typeof(IShell))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    public class ShellViewModel : ShellViewModelBase
    {
        public override IEnumerable<IResult> LoadDataModels()
        {
            yield return new DelegateResult(LoadModelsAndSetTitle);
        }

        private void LoadModelsAndSetTitle()
        {
            StringBuilder errorTextSb = new StringBuilder();
            // The title code below reads the loaded health model, so it must not run when loading
            // fails.
            if (Model.LoadModels(errorTextSb) == false)
            {
                Model.LoadFailureMessage = errorTextSb.ToString();
                return;
            }

            ILanviriaCurrentInstallerInfo installerInfo = Model.HealthModel.InstallerInfo as ILanviriaCurrentInstallerInfo;
            FlavourInfo flavourInfo = installerInfo.Flavour as FlavourInfo;

            // For example, a ProductBRAROZO value of "Lanviria" gives the title "Lanviria Install
            // Wizard".
            string winTitle = String.Format("{0} Install Wizard", installerInfo.Flavour.ProductBRAROZO);

            DisplayName = winTitle;

            MasterModel.UseShellOnInstallerLaunch = true;
        }
    }
}
