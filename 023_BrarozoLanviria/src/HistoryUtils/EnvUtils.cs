using System;
namespace Brarozo.Lanviria.HistoryUtils
{
    public class EnvUtils : IEnvUtils
    {
        public string GetDomainUserName()
        {
            return string.Format(@"{0}\{1}", Environment.UserDomainName, Environment.UserName);
        }

        public string GetMachineName()
        {
            return Environment.MachineName;
        }
    }
}
