/*
 * Groups the shared helpers and data that one install session passes around through ICommonModel.
 * Each of the two setters stores the new object and also hands it this model's UnivHelper.
 * SetUserConfigFile also pushes the config file into MethodData, so both views see the same
 * object.
 */
using Brarozo.GenInstaller.CustomAction.Reg;
using System.Security.AccessControl;
using System.Security.Principal;
using Brarozo.GenInstaller.CustomAction.RegModel;
using Brarozo.Generic.Flavour;
using DataFixModel = Brarozo.GenInstaller.CustomAction.DataFixer.Model;


namespace Brarozo.GenInstaller.CustomAction.Model
{
    internal class CommonModel 
        : ICommonModel, IHasUniversalHelperParent
    {
        public ISessionHelper  SessionHelper { get; internal set; }

        public IMethodData MethodData { get; internal set; }

        public IFlavourInfo Flavour { get; internal set; }

        public IFlavourHint FlavourHint { get; set; }

        public ITestSwitches TestSwitches { get; internal set; }

        public IRollbackRegKeys RollbackKeys { get; internal set; }

        public IUserConfigFile UserConfigFile { get; internal set; }

        public IUniversalHelper UnivHelper{ get; internal set; }

        public INavigationHelper NavigationHelper { get; internal set; }

        public ICustomerRefReader CustomerRefReader { get; set; }

        public void SetUserConfigFile(IUserConfigFile ucf)
        {
            // The casts require the concrete UserConfigFileBase and MethodData types; any other
            // implementation gives null, and the member assignment then throws
            // NullReferenceException.
            UserConfigFile = ucf;
            (ucf as UserConfigFileBase).UnivHelper = this.UnivHelper;
            (this.MethodData as MethodData).UserConfigFile = ucf;
        }

        public void SetNavigationHelper(INavigationHelper navHelper)
        {
            NavigationHelper = navHelper;
            (navHelper as NavigationHelperBase).UnivHelper = UnivHelper;
        }
    }
}
