/*
 * Holds the outcome of the current step: its ActionResult, whether it can continue, and an abort
 * dialog id.
 */
using Microsoft.Deployment.WindowsInstaller;

namespace Brarozo.GenInstaller.CustomAction
{
    public interface ICurrentStatus
    {
        ActionResult Result { get; set; }
        bool CanContinue { get; }
        bool HasActiveInstallDirectory { get; set; }
        string AbortDialogId { get; set; }
    }
}
