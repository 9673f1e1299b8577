using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction
{
    public interface INavigationHelper : IHasUniversalHelperParent
    {
        /// <summary>
        /// Must be called before the navigation properties are read; the flag records whether Next
        /// or Back was pressed.
        /// </summary>
        void Initialise(bool isNextButton);
        InstallerDialog CurrentDialog { get; }
        InstallerDialog NextDialog { get; }
        InstallerDialog PrevDialog { get; }
        bool IsNextButton { get; }
        bool IsPrevButton { get; }
        bool IsDialogFound { get; }
        void PushDialogOnToStack(InstallerDialog dlg);
        /// <summary>
        /// Sets the next dialog without pushing it, so Back will not return to the current one.
        /// </summary>
        void SetNextDialogWithoutStack(InstallerDialog dlg);
        /// <summary>
        /// Used by Back navigation to return to the dialog most recently pushed.
        /// </summary>
        InstallerDialog PopDialogFromStack();
        /// <summary>
        /// Stack-based move that first checks the target dialog is not already on the stack, so
        /// repeated pushes cannot cycle forever.
        /// </summary>
        void SetNextDialogWithStackInfiniteLoopCheck(InstallerDialog nextDialog);
        void SetWaitingForDialogState(InstallerDialog dlg);
        void ReportIsDialogFoundStatus();
        GenericInstallMode GetInstallModeFromSession();
        /// <summary>
        /// May differ from GetInstallModeFromSession when the registry holds the state from an
        /// earlier run.
        /// </summary>
        GenericInstallMode GetInstallModeFromRegistry();
        void DetermineCommonBackSequence();
        void DetermineNewForwardSequence();
        void DetermineUpdateForwardSequence();
        void DeterminePatchForwardSequence();
        void DetermineRepairForwardSequence();
        
        bool IsInstalled { get; }
        /// <summary>
        /// The term "upgrade" really means a major update or upgrade.  For example, installing version 5 over the
        /// top of an existing version 4 is an upgrade.
        /// </summary>
        bool IsMajorUpgrade { get; }
        bool IsMajorUpgrade2 { get; }
        bool IsRepair { get; }
        bool IsRepairOrRemove { get; }
        /// <summary>
        /// IsPatch must be used for minor updates IsUpdate should not be used - hence Patch setup type is meaningless
        /// </summary>
        bool IsPatch { get; }
        bool IsPreselected { get; }
        bool IsReinstall { get; }
        bool IsRemove { get; }
        bool IsRemoveAll { get; }
        bool IsResume { get; }
        bool IsMaintenanceOperation { get; }
        string GetMaintenanceOperation { get; }

        /// <summary>
        /// Returns a dialog to use in place of dlg, letting navigation be redirected, for example
        /// when testing.
        /// </summary>
        InstallerDialog SpoofNextDlg(InstallerDialog dlg);
        void CopyInstallerFlagsToRegistry();
        bool IsDataPathValid { get; }
        /// <summary>
        /// Both this and IsDataPathValid are exposed, so implementations must keep them opposite.
        /// </summary>
        bool IsDataPathInvalid { get;}
        bool IsInstallValidSupported { get; }
    }
}
