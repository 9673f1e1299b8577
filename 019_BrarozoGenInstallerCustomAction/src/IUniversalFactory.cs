/*
 * Builds an IUniversalHelper from a Session and a method name in four ways: plain, with session
 * variables, from the registry only, or from the temporary registry area.
 */
using Microsoft.Deployment.WindowsInstaller;
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface IUniversalFactory
    {
        IFlavourHint FlavourHint { get; set; }

        IUniversalHelper BuildHelper(Session session, string methodName);

        IUniversalHelper BuildHelperWithSessionVars(Session session, string methodName);

        IUniversalHelper BuildHelperWithRegistryOnly(Session session, string methodName);

        IUniversalHelper BuildHelperFromTemporaryRegArea(Session session, string methodName);
    }
}
