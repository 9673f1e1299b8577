/*
 * Reads, writes, deletes and clones registry keys and values. Paths are either relative keys or
 * full paths, and some variants take an explicit RegHiveName.
 */
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface IRegHelper
    {
        RegHiveName CurrentHiveName { get; set; }
        bool DoesRegistryKeyExist(string key);
        bool DoesRegistryFullPathKeyExist(string fullPathKey);
        bool DoesRegistryValueExist(string key);
        bool DoesRegistryFullPathValueExist(string fullPathKey);
        bool DoesRegistryFullPathValueExistWithHive(RegHiveName hiveName, string fullPathKey);

        string GetRegistryString(string key);
        /// <summary>
        /// hasHiveName is false when omitted and tells the reader whether fullkey carries a hive
        /// name.
        /// </summary>
        string GetFromFullRegistryString(string fullkey, bool hasHiveName = false);
        /// <summary>
        /// Both value readers fall back to defaultValue, which is an empty string when omitted.
        /// </summary>
        string GetRegistryValueString(string key, string defaultValue = "");
        string GetRegistryValueStringWithHive(RegHiveName hiveName, string fullKey, string defaultValue = "");

        /// <summary>
        /// For both setters, canCreateIfMissing is true when omitted.
        /// </summary>
        void SetRegistryValueString(string key, string value, bool canCreateIfMissing = true);
        void SetRegistryValueWithFullPathKey(string key, string value, bool canCreateIfMissing = true);

        string GetNonStdRegValue(string tempAreaRoot, string key);

        void DeleteRegistryKeyWithFullPath(string fullPathKey);
        void DeleteRegistryValueWithFullPath(string fullKeyValueName);
        void DeleteRegistryValueWithFullPathWithHive(RegHiveName hiveName, string fullKeyValueName);

        void CloneRegistryKey(string srcRegNodeFullPath, string targetRegNodeFullPath);
        string SetRegistryRoot(string keyRoot);
        string GetDiagnosticRegistrySettings();
    }
}
