/*
 * Adds typed messages to the simple trace log. The error and user-cancel methods return an
 * ActionResult, which the caller can return directly.
 */
using Microsoft.Deployment.WindowsInstaller;
using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction
{
    public interface IInstallTraceLog : ISimpleTraceLog
    {
        string LogMessage(InstallLogMsgType msgType, string format, params object[] args);
        ActionResult LogError(string errorMessage, params object[] args);
        ActionResult LogError(System.Exception ex, string errorMessage, params object[] args);
        ActionResult LogUserCancel(string errorMessage, params object[] args);
    }
}
