/*
 * Combines trace logging, trace management and current status into one helper interface that the
 * bespoke hooks take. It adds the model, a registry helper, a session indexer, phone-home calls,
 * silent mode, install mode, registry readers and run flags.
 */
using Microsoft.Deployment.WindowsInstaller;
using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// The IUniversalHelper interface provides a variety of commonly required installation helper methods to be used
    /// in bespoke installation scenarios.
    /// </summary>
    public interface IUniversalHelper : IInstallTraceLog, ISimpleTraceLog, ITraceManager, ICurrentStatus
    {
        #region General Installation Helper methods



        /// <summary>
        /// Returns an IUniversalHelper, so calls can be chained after setting the hive.
        /// </summary>
        IUniversalHelper SetDefaultRegistryHive(RegHiveName defaultHive);

        string MethodName { get; }
        bool IsSilentInstall { get; }

        ICommonModel Model { get; }
        IRegHelper Reg { get; }

        /// <summary>
        /// mustPopulateFromTempArea is false when omitted, as in the bespoke populate hooks.
        /// </summary>
        void Populate(bool mustPopulateFromTempArea = false);
        void DumpVariables();
        bool IsNormalCode();
        // For multiple test defines
        bool IsNormalCode(System.Collections.Generic.IEnumerable<string> testActions);
        /// <summary>
        /// additional is null when omitted, and args holds any format arguments for it.
        /// </summary>
        void SetInstallationState(InstallationState state, string additional = null, params object[] args);
        void InitialiseLogsFromCurrentSettings();
        IUserConfigFile LoadXmlConfigFromFile(string filePath);
        IUserConfigFile LoadXmlConfigFromRegistry();
        string this[string index] { get; set; }


        /// <summary>
        /// Both phone-home properties are write-only here, while IPhoneHomeHelper can also read
        /// them.
        /// </summary>
        string PhoneHomeCategory { set; }
        string PhoneHomeContents { set; }
        void TransmitInstallerStatus();
        ActionResult PhoneHome();

        bool IsSilentModeInitialised { get; }
        void InitialiseSilentMode();

        /// <summary>
        /// A settable link to the bespoke hooks, most of which take an IUniversalHelper back.
        /// </summary>
        IBespokeInstallerMethods Bespoke { get; set; }
        InstallerDialog GetLicenceAgreementDialog();
        GenericInstallMode GetInstallModeFromSession();
        GenericInstallMode GetInstallModeFromRegistry();
        string ReadSupportDirectoryFromRegistry();
        string ReadInstallDirectoryFromRegistry();
        string ReadCustomerRefFromRegistry();
        IInstallerMsgBoxHelper GetMsgBoxHelper();

        bool HasUserCancelled { get; set; }

        bool IsSystemInitialised { get; }

        Session SessionObject { get; }

        bool HasRunFinalStageAlready { get; set; }

        bool CanRunFromInstallDirectory { get; set; }

        void DiagnosticDumpToTrace();
        #endregion
    }
}
