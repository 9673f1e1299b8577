using System;
using Brarozo.GenHealthCheck.UI.ViewModels.Steps;
using Brarozo.GenHealthCheck.UI.ViewModels;
using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck;
using Caliburn.Micro;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    /// <summary>
    /// This one (Lanviria Version) just lets you initiate the uninstall process (aka the actual uninstall)
    /// </summary>
    public class StepRemoveExistingInstallationViewModel : SingleStepViewModelBase
    {
        /// <summary>
        /// No extra behaviour; the type pairs the base step with the Lanviria remove view.
        /// </summary>
        public StepRemoveExistingInstallationViewModel(ISequenceItem c) : base(c)
        {
        }
    }
}
