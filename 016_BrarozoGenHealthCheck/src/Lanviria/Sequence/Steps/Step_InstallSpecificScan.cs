/*
 * The pre-install scan step. It registers a single Lanviria-specific test that reads customer
 * details.
 */
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.SingleTests.Scripting;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Sequence;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Steps
{
    internal class Step_InstallSpecificScan : StepBase_WithTests
    {
        public Step_InstallSpecificScan(IGenHealthCheckModel model, IPhase parent)
            : base("STEP_INSTALL_SPECIFIC_SCAN", model, "Pre-Install Scan", parent)
        {
        }

        public override void InitialiseTests()
        {
            _log.Info("{0} Key={1}: InitialiseSequence", GetType(), Key);
            // The test ID comes from the Lanviria test catalogue, not the generic one.
            Tests.Add(TestFrwx.GetTestBuilder(Brarozo.GenHealthCheck.Lanviria.Tests.TEST_GEN_READ_LANVIRIA_CUSTOMER_DETAILS_INFO.Id).BuildTest());
        }
    }
}
