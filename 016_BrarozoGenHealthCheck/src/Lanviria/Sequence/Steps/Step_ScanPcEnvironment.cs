/*
 * The PC environment scan step. It registers four generic environment tests, then one Lanviria
 * test that looks for existing local installations of the current product. That last test needs
 * one parameter, so its builder is cast to the one-parameter interface before the product name is
 * added. The product name comes from the Lanviria installer info, which is read through its
 * subtype.
 */
using System;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.SingleTests.Scripting;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.IfxLite;
using Brarozo.Lanviria;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Steps
{
    internal class Step_ScanPcEnvironment : StepBase_WithTests
    {
        public Step_ScanPcEnvironment(IGenHealthCheckModel model, IPhase parent)
            : base("STEP_SCAN_PC_ENVIRONMENT", model, "PC Environment Scan I", parent)
        {
        }

        public override void InitialiseTests()
        {
            _log.Info("{0} Key={1}: InitialiseSequence", GetType(), Key);
            IActiveInstallInfo activeInstall = Model.ActiveInstall;
            ILanviriaUserConfigFile UCF = activeInstall.UserConfigFile as ILanviriaUserConfigFile;
            // These tests map known drives as the invoking user, gather extended OS data,
            // environment variables and installed .NET frameworks, in this order.
            Tests.Add(TestFrwx.GetTestBuilder(Brarozo.GenHealthCheck.SingleTests.Tests.TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER_INFO.Id).BuildTest());
            Tests.Add(TestFrwx.GetTestBuilder(Brarozo.GenHealthCheck.SingleTests.Tests.TEST_GEN_SCAN_EXTENDED_OS_DATA_INFO.Id).BuildTest());
            Tests.Add(TestFrwx.GetTestBuilder(Brarozo.GenHealthCheck.SingleTests.Tests.TEST_GEN_GET_ENVIRONMENT_VARIABLES_INFO.Id).BuildTest());
            Tests.Add(TestFrwx.GetTestBuilder(Brarozo.GenHealthCheck.SingleTests.Tests.TEST_GEN_GET_NET_FRAMEWORKS_INFO.Id).BuildTest());
            // The Lanviria installation scan is built separately because it takes a parameter.
            ITestBuilder testBuilder = TestFrwx.GetTestBuilder(Brarozo.GenHealthCheck.Lanviria.Tests.TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA_INFO.Id);
            // This throws if the installer info is not the Lanviria type or has no SubType.
            string productName = Model.InstallerInfo.ToLanviriaCurrentInstallerInfo().ProductName;
            // If the builder does not implement IHas1Parameter, the cast gives null and this line
            // throws.
            ISingleTest testScanForExistingLocalInstallationsLanviria = (testBuilder as SingleTests.IHas1Parameter).AddParameters(productName).BuildTest();
            Tests.Add(testScanForExistingLocalInstallationsLanviria);
        }
    }
}
