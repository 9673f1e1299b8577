/*
 * Holds the details of one installer run: version and name strings, two registry flags, a tax
 * year, a timestamp, and facts about the machine and user. LoadDictionary parses a pipe-delimited
 * list of key=value pairs into InstallerMiscData. The MiscDataItemAs methods then read that
 * dictionary, returning 0, empty or false when a key is absent. No code here creates
 * InstallerMiscData, so it must be assigned before LoadDictionary or any accessor runs. The host
 * name and IPv4 address are looked up on first read and then cached.
 */
using System;
using System.Net;
using System.Net.Sockets;
using System.Linq;
using Microsoft.Deployment.WindowsInstaller;
using Brarozo.IfxLite;
using Brarozo.IfxLite.OS;
using System.Collections.Generic;
using System.Windows;

namespace Brarozo.GenInstaller.CustomAction.Model
{
	public class MethodData : IMethodData, IHasUniversalHelperParent
	{

        public IUniversalHelper UnivHelper { get; set; }
        public IUserConfigFile UserConfigFile { get; set; }

        public string MethodName { get; internal set; }
        public string ReleaseVersionTxt { get; internal set; }
        public string MajorVersionTxt { get; internal set; }
        public string ReleaseLabelTxt { get; internal set; }
        public string InternalBuildNumberTxt { get; internal set; }

        public string MethodAndVersion { get; internal set; }
        public string InstallStartTimeTxt { get; internal set; }
        public string InstallAttemptGuidTxt { get; internal set; }

        public bool MustUseRegistryOnly { get; internal set; }
        public bool MustNotUseRegistry { get; internal set; }
        public string TimestampString { get; set; }
        public int CurrentTaxYear { get; internal set; }
        public string InstallerProductName { get; internal set; }

        public Dictionary<string, string> InstallerMiscData { get; internal set; }

        public void LoadDictionary(string pipeDelimitedPairsList)
        {
            if (!string.IsNullOrEmpty(pipeDelimitedPairsList))
            {
                string key = string.Empty;
                string value = string.Empty;

                // Segments without '=' are skipped and keys and values are trimmed, so "Count=5|
                // Debug = yes |junk" yields Count→5 and Debug→yes; a repeated key makes
                // Dictionary.Add throw.
                var pairs = pipeDelimitedPairsList.Split('|');
                foreach (var pair in pairs)
                {
                    if (pair.IndexOf('=') == -1)
                    {
                        continue;
                    }

                    key = pair.LeftOf('=').Trim();
                    value = pair.RightOf('=').Trim();

                    InstallerMiscData.Add(key, value);
                }
            }
        }

        public bool HasMiscDataItem(string key)
        {
            return InstallerMiscData.ContainsKey(key);
        }

        public int MiscDataItemAsInt(string key)
        {
            int value = 0;
            if (HasMiscDataItem(key))
            {
                // int.Parse throws a FormatException when a stored value is not numeric, so only
                // the absent-key case falls back to 0.
                value = int.Parse(InstallerMiscData[key]);
            }
            return value;
        }

        public string MiscDataItemAsString(string key)
        {
            string value = string.Empty;
            if (HasMiscDataItem(key))
            {
                value = InstallerMiscData[key];
            }
            return value;
        }

        public bool MiscDataItemAsBool(string key)
        {
            bool value = false;
            if (HasMiscDataItem(key))
            {
                // An absent key gives false without calling IsYes.
                value = InstallerMiscData[key].IsYes();
            }
            return value;
        }

        public DateTime Timestamp { get; set; }

        internal string _ipAddress = string.Empty;
        public string IPAddress
        {
            get
            {
                if (string.IsNullOrEmpty(_ipAddress))
                {
                    // Takes the first IPv4 address resolved for the local host name. If there is
                    // none, FirstOrDefault yields null and the cache stays empty, so the DNS
                    // lookup repeats on the next read.
                    _ipAddress = System.Net.Dns.GetHostEntry(ComputerName).AddressList.Where(addr => addr.AddressFamily == System.Net.Sockets.AddressFamily.InterNetwork).Select(addr => addr.ToString()).FirstOrDefault();
                }
                return _ipAddress;
            }

        }

        internal string _computerName = string.Empty;
        public string ComputerName
        {
            get
            {
                // The host name is fetched once and reused by the IPAddress lookup.
                if (string.IsNullOrEmpty(_computerName))
                {
                    _computerName = System.Net.Dns.GetHostName();
                }
                return _computerName;
            }
        }

        public void SetTimestampString()
        {
            // Timestamp and TimestampString are set together, so TimestampString stays empty or
            // stale until this method is called.
            Timestamp = DateTime.Now;

            // Produces zero-padded year-month-day_hour-minute-second on a 24-hour clock, with no
            // spaces or colons.
            TimestampString = string.Format("{0:yyyy}-{0:MM}-{0:dd}_{0:HH}-{0:mm}-{0:ss}", Timestamp);
        }

        public string UserName
        {
            get { return Environment.UserName; }
        }

        public string DomainName
        {
            get { return Environment.UserDomainName; }
        }

        public string FullOSName
        {
            get { return OSHelperFactory.Helper.OperatingSystemFullName; }
        }

        public string OSNumber
        {
            get { return OSHelperFactory.Helper.VersionNumberAsText; }
        }

    }

}
