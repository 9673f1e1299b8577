using Brarozo.GenHealthCheck.Core;
using Brarozo.GenHealthCheck.UI.ViewModels.Steps;
using Brarozo.GenHealthCheck.UI.ViewModels;
using Brarozo.GenHealthCheck.UI.Framework;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.Generic.Flavour;

namespace Brarozo.GenHealthCheck.UI.Lanviria.ViewModels.Steps
{
    /// <summary>
    /// "New" step that parallels the (kind of) BRAROZO V9 equivalent thing
    /// </summary>
    public class StepNewOrMigrateDecisionViewModel : StepNewOrMigrateDecisionViewModelBase
    {
        #region Constructors and overrides

        /// <summary>
        /// All decision behaviour comes from the base step; this type exists so the Lanviria view is
        /// resolved for it.
        /// </summary>
        public StepNewOrMigrateDecisionViewModel(ISequenceItem c) : base(c)
        {
        }

        #endregion       
    }
}
