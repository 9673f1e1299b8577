/*
 * Works out whether a test switch is active, and which test action and extra value go with it, for
 * the method the installer is running. Values come from session properties unless MethodData says
 * to use the registry only. The first read of HasTestSwitch fills TestSwitch, TestAction and
 * TestExtra and caches the result in _hasTestSwitch. The remaining members compare the current
 * method name and a given action against those cached values to tell test paths from normal code.
 * Test_ThrowRegAccessFaults raises a chosen simulated registry permission fault.
 */
using System;
using System.ComponentModel.Composition;
using Microsoft.Deployment.WindowsInstaller;
using System.Collections.Generic;
using System.Linq;

using Brarozo.IfxLite;
using Brarozo.Generic.Common;


namespace Brarozo.GenInstaller.CustomAction.Model
{
    internal class TestSwitches : ITestSwitches, IHasUniversalHelperParent
    {
        #region [Implementing CLASS - constructor - IHasUniversalHelperParent]
        public ISessionHelper SessionHelper { get; set; }
        public IMethodData MethodData { get; set; }
        public IRegHelper Reg { get; set; }
        public IUniversalHelper UnivHelper { get; set; }
        #endregion

        public string TestSwitch { get; private set; }
        public string TestAction { get; private set; }
        public string TestExtra { get; private set; }

        /// <summary>
        /// Null means the values are not loaded yet. Later changes to the session or registry are
        /// not picked up unless this is set back to null.
        /// </summary>
        internal bool? _hasTestSwitch = null;
        public bool HasTestSwitch 
        { 
            get
            {
                if (_hasTestSwitch == null)
                {
                    TestSwitch = string.Empty;
                    TestAction = string.Empty;
                    TestExtra = string.Empty;

                    // In both branches the flag is true only when the TEST_SWITCH value is
                    // non-empty; otherwise all three strings stay empty.
                    if (!MethodData.MustUseRegistryOnly)
                    {
                        _hasTestSwitch = !string.IsNullOrEmpty(SessionHelper["TEST_SWITCH"]);

                        if (_hasTestSwitch.Value)
                        {
                            // Test switch is a CustomActionData Property, so the MSI can be run
                            // from the command-line with it to do the testing.
                            TestSwitch = SessionHelper["TEST_SWITCH"].ToUpperInvariant();
                            TestAction = SessionHelper["TEST_ACTION"].ToUpperInvariant();
                            TestExtra = SessionHelper["TEST_EXTRA"].ToUpperInvariant();
                        }
                    }
                    else
                    {
                        _hasTestSwitch = (!string.IsNullOrEmpty(Reg.GetRegistryValueString(@"Z_Active\Installer TEST_SWITCH", string.Empty)));
                        if (_hasTestSwitch.Value)
                        {
                            // TEST_SWITCH is read from the registry here so that the test cases
                            // can run the Windows Installer using an MSI that was built
                            // without the TEST_SWITCH property.
                            TestSwitch = Reg.GetRegistryValueString(@"Z_Active\Installer TEST_SWITCH", string.Empty);
                            TestAction = Reg.GetRegistryValueString(@"Z_Active\Installer TEST_ACTION", string.Empty).ToUpperInvariant();
                            TestExtra = Reg.GetRegistryValueString(@"Z_Active\Installer TEST_EXTRA", string.Empty).ToUpperInvariant();
                        }
                    }
                }
                return _hasTestSwitch.Value;
            } 
        }
        

        public bool HasTestSwitchHere 
        { 
            get
            {
                // True only when a switch is active and it names this method. For example,
                // TEST_SWITCH "install" matches the method name "Install" because the comparison
                // ignores case.
                return HasTestSwitch && string.Equals(MethodData.MethodName, TestSwitch, StringComparison.OrdinalIgnoreCase);
            } 
        }
        public bool HasTestActionHere(string testAction)
        {
            bool doingTestSwitch = false;
            if (HasTestSwitchHere)
            {
                // An action is taken only when this method is the one switched. For example,
                // TestAction "FAIL_REG_READ_ACCESS" matches "fail_reg_read_access" here.
                doingTestSwitch = string.Equals(testAction, TestAction, StringComparison.OrdinalIgnoreCase);
            }
            return doingTestSwitch;
        }
        public bool IsNonTestCode(string testAction)
        {
            return !HasTestActionHere(testAction);
        }
        /// <summary>
        /// Turns false at the first listed action that matches the active one, and no later action
        /// is checked after that. An empty list gives true.
        /// </summary>
        public bool IsNormalCode(IEnumerable<string> testActions)
        {
            bool doingNoTestSwitch = true;
            foreach (string testAction in testActions)
            {
                if (doingNoTestSwitch)
                {
                    doingNoTestSwitch = !HasTestActionHere(testAction);
                }
            }
            return doingNoTestSwitch;
        }
        public bool IsNormalCode(string testAction)
        {
            return !HasTestActionHere(testAction);
        }
        public bool IsNormalCode()
        {
            return !HasTestSwitchHere;
        }
        public void ThrowUnknownTestActionException(string testAction)
        {
            throw new InvalidOperationException(string.Format("Unexpected Test Switch case: TEST_ACTION=[{0}]", testAction));
        }

        public void Test_ThrowRegAccessFaults()
        {
            // The user log file path is written before any fault is thrown, so it is recorded on
            // every test path.
            UnivHelper.Reg.SetRegistryValueString(@"Z_Active\Logs\Installer User Log File", UnivHelper["USER_LOG_FILE"], true);
            // The checks below go through the model's TestSwitches instance rather than through
            // this object's own fields.
            ITestSwitches _TestSwitches = UnivHelper.Model.TestSwitches;
            if (_TestSwitches.HasTestActionHere("FAIL_REG_READ_ACCESS"))
            {
                throw new System.Security.SecurityException("THIS IS A TEST: You do not have permission to read from the registry");
            }
            if (_TestSwitches.HasTestActionHere("FAIL_REG_WRITE_ACCESS"))
            {
                throw new System.Security.SecurityException("THIS IS A TEST: You do not have permission to write to the registry");
            }
            if (_TestSwitches.HasTestActionHere("FAIL_REG_DELETE_ACCESS"))
            {
                throw new System.Security.SecurityException("THIS IS A TEST: You do not have permission to delete from the registry");
            }
            // Reached only when none of the three fault actions matched, so an unrecognised action
            // still ends in an exception.
            _TestSwitches.ThrowUnknownTestActionException(_TestSwitches.TestAction);
        }

        /// <summary>
        /// The helper properties are set after construction. They need values before HasTestSwitch
        /// is first read, since that read uses MethodData and either SessionHelper or Reg.
        /// </summary>
        public TestSwitches()
        {
        }
    }
}
