/*
 * Holds data about the running custom action: method name, version parts, start time, attempt id,
 * registry-use flags, tax year, product name, machine and user details, and a string dictionary of
 * miscellaneous installer data.
 */
using System;
using System.Collections.Generic;
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface IMethodData : IHasUniversalHelperParent
    {
        string MethodName { get; }
        string ReleaseVersionTxt { get; }
        string MajorVersionTxt { get; }
        string ReleaseLabelTxt { get; }
        string InternalBuildNumberTxt { get; }
        string MethodAndVersion { get; }
        string InstallStartTimeTxt { get; }
        string InstallAttemptGuidTxt { get; }
        bool MustUseRegistryOnly { get; }
        bool MustNotUseRegistry { get; }
        string TimestampString { get; }
        DateTime Timestamp { get; }
        int CurrentTaxYear { get; }
        string InstallerProductName { get; }
        Dictionary<string, string> InstallerMiscData { get; }
        /// <summary>
        /// These are typed readers over InstallerMiscData. HasMiscDataItem lets a caller check that
        /// a key is there before asking for a converted value.
        /// </summary>
        bool HasMiscDataItem(string key);
        int MiscDataItemAsInt(string key);
        string MiscDataItemAsString(string key);
        bool MiscDataItemAsBool(string key);
        string IPAddress { get; }
        string ComputerName { get; }
        string UserName { get; }
        string DomainName { get; }
        string FullOSName { get; }
        string OSNumber { get; }
        void SetTimestampString();
    }
}
