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
    public partial class StepNewLanviriaInstallDirectoryViewModel
    {
        #region Constructor

        /// <summary>
        /// Takes the step, its config file and the product name; directory choice and validation are in the other piece.
        /// </summary>
        public StepNewLanviriaInstallDirectoryViewModel(ISequenceItem c) : base(c)
        {
            Step = c as IStep_NewInstallDirectory;
            UserConfigFile = Step.Model.ActiveInstall.UserConfigFile as Brarozo.GenHealthCheck.Lanviria.ILanviriaUserConfigFile;
            ProductName = (Step.Model.InstallerInfo as Brarozo.GenHealthCheck.Lanviria.ILanviriaCurrentInstallerInfo).ProductName;
        }

        #endregion  
    }
}
