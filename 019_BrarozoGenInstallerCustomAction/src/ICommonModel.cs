/*
 * Groups the per-run objects reached through one helper: session access, method data, flavour,
 * test switches, rollback keys, config file and navigation.
 */
using Brarozo.Generic.Flavour;
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface ICommonModel : IHasUniversalHelperParent
    {
        ISessionHelper SessionHelper { get; }
        IMethodData MethodData { get; }
        IFlavourInfo Flavour { get; }
        IFlavourHint FlavourHint { get; set; }
        ITestSwitches TestSwitches { get; }
        IRollbackRegKeys RollbackKeys { get; }
        IUserConfigFile UserConfigFile { get; }
        /// <summary>
        /// UserConfigFile and NavigationHelper are get-only, so these setters are the only way this
        /// interface lets them be replaced.
        /// </summary>
        void SetUserConfigFile(IUserConfigFile ucf);
        INavigationHelper NavigationHelper { get; }
        void SetNavigationHelper(INavigationHelper navHelper);
        ICustomerRefReader CustomerRefReader { get; set; }
    }
}
