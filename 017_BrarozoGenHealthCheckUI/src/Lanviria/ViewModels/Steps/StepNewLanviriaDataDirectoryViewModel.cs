using Brarozo.GenHealthCheck.UI.ViewModels.Steps;
using Brarozo.GenHealthCheck.Sequence;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    public partial class StepNewLanviriaDataDirectoryViewModel
    {
        /// <summary>
        /// Takes the step, its config file and the product name; the data directory behaviour is in the other piece.
        /// </summary>
        public StepNewLanviriaDataDirectoryViewModel( ISequenceItem c ) : base(c)
        {
            Step = c as IStep_NewDataDirectory;
            UserConfigFile = Step.Model.ActiveInstall.UserConfigFile as Brarozo.GenHealthCheck.Lanviria.ILanviriaUserConfigFile;
            ProductName = (Step.Model.InstallerInfo as Brarozo.GenHealthCheck.Lanviria.ILanviriaCurrentInstallerInfo).ProductName;
        }        
   }
}
