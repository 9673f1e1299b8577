/*
 * The last phase. It always shows the final summary, and it runs the installer unless the model
 * asks for a health check only.
 */
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Lanviria.Sequence.Steps;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Phases
{
    internal class PhaseRunInstaller : PhaseBase
    {
        public PhaseRunInstaller(ISequence parent)
            : base("PHASE_RUN_INSTALLER", parent, "Run Installer")
        {
        }

        public override void InitialiseItem()
        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);
            Steps.Add(new Step_FinalSummary(Model, this));
            // In health-check-only mode the sequence ends on the summary, with no install step.
            if (!Model.ActiveInstall.ShouldRunHealthCheckOnly)
                Steps.Add(new Step_RunInstaller(Model, this));
        }
    }
}
