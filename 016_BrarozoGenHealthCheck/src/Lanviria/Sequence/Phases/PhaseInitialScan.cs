/*
 * The first scan phase. On initialisation it adds one Step_InitialScan, which runs the preliminary
 * tests.
 */
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Lanviria.Sequence.Steps;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Phases
{
    internal class PhaseInitialScan : PhaseBase
    {
        public PhaseInitialScan(ISequence parent)
            : base("PHASE_INITIAL_SCAN", parent, "Initial Scan")
        {
        }

        public override void InitialiseItem()
        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);
            // Each step is given the shared model and this phase as its parent.
            Steps.Add(new Step_InitialScan(Model, this));
        }
    }
}
