/*
 * A simple file that records an installation state with method data and formatted extra text, and
 * can find the current status file.
 */
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface IInstallerStatusFile : ISimpleFile
    {
        string StatusFileFormat { get; }
        void SetInstallationState(InstallationState state, IMethodData methodData, string additional, params object[] args);
        string FindCurrentStatusFile();
    }
}
