/*
 * Supplies per-flavour settings: the main, temporary and installer registry roots, a logging
 * prefix, and a phone-home id and status file format that both need a helper.
 */
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface IFlavourHint
    {
        string FlavourType { get; }
        string GetPhoneHomeAppId(IUniversalHelper helper);
        string RegistryRoot { get; }
        string RegistryRootTempArea { get; }
        string RegistryRootInstallerArea { get; }
        string GetStatusFileFormat(IUniversalHelper helper);
        string LoggingPrefix { get; }
    }
}
