/*
 * The preliminary scan step. It registers three generic tests, each built from its ID through the
 * test framework, and runs them in the order they are added.
 */
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.SingleTests.Scripting;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Sequence;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Steps
{
    internal class Step_InitialScan : StepBase_WithTests
    {
        public Step_InitialScan(IGenHealthCheckModel model, IPhase parent)
            : base("STEP_INITIAL_SCAN", model, "Preliminary Scan", parent)
        {
        }

        public override void InitialiseTests()
        {
            // The tests check registry access (read HKLM, write HKCU), OS validity and whether any
            // msiexec processes are already running.
            Tests.Add(TestFrwx.GetTestBuilder(Brarozo.GenHealthCheck.SingleTests.Tests.TEST_GEN_HAS_REGISTRY_ACCESS_READ_HKLM_WRITE_HKCU_INFO.Id).BuildTest());
            Tests.Add(TestFrwx.GetTestBuilder(Brarozo.GenHealthCheck.SingleTests.Tests.TEST_GEN_IS_VALID_OS_INFO.Id).BuildTest());
            Tests.Add(TestFrwx.GetTestBuilder(Brarozo.GenHealthCheck.SingleTests.Tests.TEST_GEN_ARE_EXISTING_MSIEXEC_PROCESSES_INFO.Id).BuildTest());
        }

    }
}
