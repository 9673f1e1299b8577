using System.ComponentModel.Composition;
using Brarozo.GenHealthCheck.UI.ViewModels.Steps;
using Brarozo.GenHealthCheck.UI.ViewModels;
using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck;
using System.Windows;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    /// <summary>
    /// Somewhere you can specify the installation directory
    /// </summary>
    public class StepNewLanviriaInstallDirectoryViewModel : SingleStepViewModelBase
    {
        #region Constructor

        /// <summary>
        /// Directory choice and validation come entirely from the base step.
        /// </summary>
        public StepNewLanviriaInstallDirectoryViewModel(ISequenceItem c) : base(c)
        {
        }

        #endregion  
    }
}
