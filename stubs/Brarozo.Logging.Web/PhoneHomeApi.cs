// Stand-in for Brarozo.Logging.Web (the maker's phone-home client, not in the repository). The maker's logging web
// service cannot be reached from here (its address is not in the repository and there is no network), so the client
// finds the service down, as the real one does when the service cannot be reached, and sends nothing.
using System;

namespace Brarozo.Logging.Web
{
    /// <summary>
    /// The applications that report home, by their numbers (the installer's flavour gives "800", "801" or "802").
    /// </summary>
    public enum ApplicationTypeID
    {
        LanviriaAccountantSuite = 800,
        LanviriaPayroll = 801,
        LanviriaCompac = 802
    }
}

namespace Brarozo.Logging.Web.Upload
{
    public interface IPhoneHomeAPI
    {
        bool IsWebServiceAlive();

        /// <summary>
        /// The service's answer code; 39 means the log was taken.
        /// </summary>
        int SendLogToWebService(string customerReference, string category, string contents, ApplicationTypeID appId, string appVersion, string installAttemptGuid);
    }

    public static class UploadFactory
    {
        public static IPhoneHomeAPI GetPhoneHomeAPI()
        {
            return new PhoneHomeAPI();
        }
    }

    internal class PhoneHomeAPI : IPhoneHomeAPI
    {
        public bool IsWebServiceAlive()
        {
            return false;
        }

        public int SendLogToWebService(string customerReference, string category, string contents, ApplicationTypeID appId, string appVersion, string installAttemptGuid)
        {
            throw new InvalidOperationException("The logging web service cannot be reached");
        }
    }
}
