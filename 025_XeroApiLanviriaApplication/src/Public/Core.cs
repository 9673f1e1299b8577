using Microsoft.Win32;
using Xero.Api.Core;
using Xero.Api.Infrastructure.Interfaces;
using Xero.Api.Infrastructure.OAuth;

namespace Xero.Api.Lanviria.Application.Public
{
    /// <summary>
    /// The Xero API as a public application: the user signs in through FrmBrowser and the tokens are kept in the
    /// store given. The API is Xero's unless the value XeroApiBaseUrl under AP 2010\Controls names another address
    /// (a server on this machine).
    /// </summary>
    public class Core : XeroCoreApi
    {
        private const string BaseUri = "https://api.xero.com";
        private const string CallbackUri = "oob";
        private const string ConsumerKey = "YOUR_CONSUMER_KEY";
        private const string ConsumerSecret = "YOUR_CONSUMER_SECRET";

        /// <summary>
        /// The exporter passes false for includeRawData and summarizeErrors: it keeps no raw answers and sends no
        /// batches.
        /// </summary>
        public Core(ITokenStore store, IUser user, IPMUser pmuser, bool includeRawData, bool summarizeErrors)
            : base(ApiUri(), new PublicAuthenticator(ApiUri(), CallbackUri, store), new Consumer(ConsumerKey, ConsumerSecret), user, pmuser)
        {
        }

        private static string ApiUri()
        {
            using (RegistryKey aReg = Registry.CurrentUser.OpenSubKey(@"Software\VB and VBA Program Settings\AP 2010\Controls"))
            {
                string sUri = aReg == null ? "" : aReg.GetValue("XeroApiBaseUrl", "").ToString();
                return sUri == "" ? BaseUri : sUri;
            }
        }
    }
}
