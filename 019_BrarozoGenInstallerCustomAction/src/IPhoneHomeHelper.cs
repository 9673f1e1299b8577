using Microsoft.Deployment.WindowsInstaller;
using Brarozo.IfxLite;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// The IPhoneHomeHelper interface provides the ability to log useful remote calling information about installations, if the
    /// the send email function is enabled in the Phone-Home
    /// </summary>
    public interface IPhoneHomeHelper
    {
        /// <summary>
        /// Settable so the helper can be attached after construction.
        /// </summary>
        IUniversalHelper Helper { get; set; }

        string PhoneHomeCategory { get; set; }

        string PhoneHomeContents { get; set; }
        /// <summary>
        /// Calls the remote logging service immediately with the current contents of the PhoneHome parameters.
        /// </summary>
        void TransmitInstallerStatus();

        /// <summary>
        /// High level method to do the whole UpdateInstallerStatus process.
        /// </summary>
        ActionResult PhoneHome();
    }
}
