/*
 * Wraps the static LocalRegEx registry helpers in an object: GetRegistryManager hands out a
 * LocalRegExManager, and each of its members forwards to the LocalRegEx static of the same name.
 * Callers can then be given an IRegistryEx instead of calling the statics. ToHiveName turns a hive
 * key into its name, shortened on request.
 */
using Microsoft.Win32;

namespace Brarozo.Lanviria.Framework
{
    /// <summary>
    /// The registry helper as an object, for callers that are handed one.
    /// </summary>
    public interface IRegistryEx
    {
        RegistryKey HKLM { get; }
        bool DoesRegistryValueExist(RegistryKey hive, string keyValueName);
        string GetRegistryValueString(RegistryKey hive, string key, string defaultValue);
        void DeleteRegistryValue(RegistryKey hive, string key);
    }

    public static partial class LocalRegEx
    {
        public static IRegistryEx GetRegistryManager()
        {
            // Each call returns a new manager; the manager has no fields, so any instance behaves
            // like any other.
            return new LocalRegExManager();
        }

        /// <summary>
        /// The hive's name, e.g. "HKEY_LOCAL_MACHINE", or "HKLM" when <paramref name="shortName"/> is true.
        /// </summary>
        public static string ToHiveName(this RegistryKey hive, bool shortName = false)
        {
            string name = hive.Name;
            if (shortName)
            {
                // Only the five root hive names are shortened. Any other name, such as a subkey's
                // full path, falls through and comes back unchanged.
                switch (name)
                {
                    case "HKEY_LOCAL_MACHINE": return "HKLM";
                    case "HKEY_CURRENT_USER": return "HKCU";
                    case "HKEY_CLASSES_ROOT": return "HKCR";
                    case "HKEY_USERS": return "HKU";
                    case "HKEY_CURRENT_CONFIG": return "HKCC";
                }
            }
            return name;
        }
    }

    internal class LocalRegExManager : IRegistryEx
    {
        public RegistryKey HKLM
        {
            get { return LocalRegEx.HKLM; }
        }

        public bool DoesRegistryValueExist(RegistryKey hive, string keyValueName)
        {
            return LocalRegEx.DoesRegistryValueExist(hive, keyValueName);
        }

        /// <summary>
        /// Returns <paramref name="defaultValue"/> when the value is missing.
        /// </summary>
        public string GetRegistryValueString(RegistryKey hive, string key, string defaultValue)
        {
            // Existence is checked first, so the string read runs only for a value that is there;
            // otherwise the caller's defaultValue comes back as given.
            return LocalRegEx.DoesRegistryValueExist(hive, key) ? LocalRegEx.GetRegistryValueString(hive, key) : defaultValue;
        }

        public void DeleteRegistryValue(RegistryKey hive, string key)
        {
            LocalRegEx.DeleteRegistryValue(hive, key);
        }
    }
}
