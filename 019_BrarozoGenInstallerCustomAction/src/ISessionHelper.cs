/*
 * Wraps the Windows Installer Session with a string indexer, target path setting, progress text
 * and internal log messages, and also exposes the raw Session.
 */
using Microsoft.Deployment.WindowsInstaller;
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface ISessionHelper : IHasUniversalHelperParent
    {
        string this[string index] { get; set; }
        void LogMessageToInternalLog(InstallMessage type, string plainMsg, string formattedMsg);
        Session SessionObject { get; }
        void SetTargetPath(string directory, string value);
        void UpdateProgressText(string progressText);
    }
}
