/*
 * Holds the running outcome of the custom action: CanContinue is true only while Result is
 * Success, which the constructor sets along with the default abort dialog id.
 */
using Microsoft.Deployment.WindowsInstaller;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    public class CurrentStatus : ICurrentStatus
    {
        public CurrentStatus()
        {
            this.Result = ActionResult.Success;
            this.AbortDialogId = "4";
        }

        public ActionResult Result { get; set; }

        public bool CanContinue
        {
            get { return this.Result == ActionResult.Success; }
        }

        public bool HasActiveInstallDirectory { get; set; }

        public string AbortDialogId { get; set; }
    }
}
