/*
 * Declares the hooks that a product-specific installer supplies to the generic installer. They
 * cover populate steps, flavour and security setup, saving the data path and product settings,
 * execution stages, removal and restore. Most hooks take the shared IUniversalHelper, a few take
 * the raw Windows Installer Session, and most return an ActionResult.
 */
using Microsoft.Deployment.WindowsInstaller;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// The IBespokeInstallerMethods interface describes the common activities pattern
    /// that's used by the generic installer.
    /// </summary>
    public interface IBespokeInstallerMethods
    {
        /// <summary>
        /// The Begin and End pair take the same mustPopulateFromTempArea flag, which is false when
        /// omitted.
        /// </summary>
        ActionResult BespokePopulateHelperBegin(IUniversalHelper helper, bool mustPopulateFromTempArea = false);

        ActionResult BespokePopulateHelperEnd(IUniversalHelper helper, bool mustPopulateFromTempArea = false);

        void BespokeSetFlavourAndSecure(IUniversalHelper helper);

        void BespokeSetFlavourAndSecurePostConfigFile(IUniversalHelper helper);

        /// <summary>
        /// Takes the Session rather than a helper, as BespokePrepareForInstallation does.
        /// </summary>
        ActionResult BespokeSaveDataPath(Session session);

        ActionResult BespokeRefreshDesktopIcons(IUniversalHelper helper);

        ActionResult BespokePrepareForInstallation(Session session);

        ActionResult BespokeStartOfExecution(IUniversalHelper helper);

        ActionResult BespokePostInstall(IUniversalHelper helper);

        void BespokeWriteHistoryFiles(IUniversalHelper helper);

        ActionResult BespokeRestoreInstallation(IUniversalHelper helper);

        /// <summary>
        /// Help comments on how to implement this method are in the doc
        /// Brarozo.GenInstaller.CustomAction/doc/manual/CustomActionGenericInstallerIntegrationNotes.html
        /// </summary>
        GenericInstallMode GetInstallModeForDoRemoveAction(IUniversalHelper helper);

        /// <summary>
        /// Takes a GenericInstallMode, the type that GetInstallModeForDoRemoveAction returns.
        /// </summary>
        ActionResult BespokeDoRemove(IUniversalHelper helper, GenericInstallMode mode);

        string BespokeGetInstallDirFromRegistry(IUniversalHelper helper);

        IBespokeModel BespokeModel { get; }

        void BespokeInitialiseTempAreaFlags(IUniversalHelper helper);

        ActionResult BespokeSaveProductSettings(IUniversalHelper helper);

        ActionResult BespokeRestoreProductSettings(IUniversalHelper helper);
    }
}
