/*
 * Declares a source for the current domain user name and the machine name.
 */
using Brarozo.IfxLite;
using System.Security.AccessControl;
using System.Security.Principal;

namespace Brarozo.Lanviria.HistoryUtils
{
    public interface IEnvUtils
    {
        string GetDomainUserName();
        string GetMachineName();
    }
}
