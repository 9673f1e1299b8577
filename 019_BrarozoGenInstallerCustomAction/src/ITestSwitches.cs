/*
 * Exposes the test switch, action and extra values used when testing the installer, with checks
 * for whether a switch or action applies at the current point.
 */
using System.Collections.Generic;
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// Used for testing the installer
    /// </summary>
    public interface ITestSwitches : IHasUniversalHelperParent
    {
        string TestSwitch { get; }
        string TestAction { get; }
        string TestExtra { get; }
        bool HasTestSwitch { get; }
        bool HasTestSwitchHere { get; }
        bool HasTestActionHere(string testAction);
        bool IsNonTestCode(string testAction);

        /// <summary>
        /// There are three overloads: one takes a set of test actions, one a single action, and one
        /// none.
        /// </summary>
        bool IsNormalCode(IEnumerable<string> testActions);
        bool IsNormalCode(string testAction);
        bool IsNormalCode();
        void ThrowUnknownTestActionException(string testAction);
        void Test_ThrowRegAccessFaults();
    }
}
