using Brarozo.GenHealthCheck.UI.ViewModels.Steps;
using Brarozo.GenHealthCheck.Sequence;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    public class StepNewLanviriaDataDirectoryViewModel : StepDataDirectoryViewModelBase
    {
        /// <summary>
        /// All data directory behaviour is inherited from the base step.
        /// </summary>
        public StepNewLanviriaDataDirectoryViewModel( ISequenceItem c ) : base(c)
        {
        }        
   }
}
