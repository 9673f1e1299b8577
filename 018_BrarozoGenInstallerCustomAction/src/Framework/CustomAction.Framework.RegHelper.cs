namespace Brarozo.GenInstaller.CustomAction.Framework
{
    using System.ComponentModel.Composition; // for export
    using System.Text;

    using Microsoft.Win32;

    using Brarozo.GenInstaller.CustomAction;
    using Brarozo.IfxLite;
    using Brarozo.Lanviria.Framework;
    using RegistryEx = Brarozo.Lanviria.Framework.LocalRegEx;

    /// <summary>
    /// Exported to MEF as IRegHelper; the importing constructor needs a RegHiveName supplied by the
    /// container.
    /// </summary>
    [Export(typeof(IRegHelper))]
    public class RegHelper : IRegHelper
    {
        /// <summary>
        /// Always the RegistryKey matching CurrentHiveName; only the CurrentHiveName setter assigns
        /// it.
        /// </summary>
        RegistryKey CurrentHive { get; set; }

        /// <summary>
        /// Starts at the enum default, so the setter skips a constructor value equal to that
        /// default and CurrentHive stays null.
        /// </summary>
        RegHiveName _currentHiveName = default(RegHiveName);

        [ImportingConstructor]
        public RegHelper(RegHiveName defaultHive)
        {
            // Goes through the property so the hive key is resolved; see the note on the field
            // above for the default value case.
            this.CurrentHiveName = defaultHive;
        }

        #region Impl Of IRegHelper

        /// <summary>
        /// Gets or sets the current hive name.
        /// If set to a new name, will automatically re-hook the current hive in the registry.
        /// </summary>
        /// <value>The name of the current hive.</value>
        public RegHiveName CurrentHiveName
        {
            get
            {
                return _currentHiveName;
            }
            set
            {
                // Setting the same name again does nothing, so CurrentHive is looked up only when
                // the name changes.
                if (value != _currentHiveName)
                {
                    _currentHiveName = value;
                    // An unknown enum value throws ArgumentException after _currentHiveName is
                    // already changed, leaving name and hive out of step.
                    this.CurrentHive = ReadHiveFromEnum(value);
                }
            }
        }

        /// <summary>
        /// Does the registry key exist.
        /// </summary>
        /// <param name="key">The key.</param>
        /// <returns>True if the subkey exists, else false.</returns>
        public bool DoesRegistryKeyExist(string key)
        {
            // The short key is expanded by GetFullKey, so the answer depends on whatever root
            // SetRegistryRoot set last.
            bool answer = RegistryEx.DoesRegistryKeyExist(this.CurrentHive, RegistryEx.GetFullKey(key));

            return answer;
        }

        /// <summary>
        /// Does the registry key exist.
        /// </summary>
        /// <param name="fullPathKey">The key WITH its full path included but WITHOUT the HKLM or HKCC hive part</param>
        /// <returns>True if the subkey exists, else false.</returns>
        public bool DoesRegistryFullPathKeyExist(string fullPathKey)
        {
            // No root is added here; the caller gives the whole path under the hive.
            bool answer = RegistryEx.DoesRegistryKeyExist(this.CurrentHive, fullPathKey);

            return answer;
        }

        /// <summary>
        /// Does the registry value exist.
        /// </summary>
        /// <param name="key">The key value.</param>
        /// <returns>True if the value tied to a key exists, else false.</returns>
        public bool DoesRegistryValueExist(string key)
        {
            // Same root expansion as DoesRegistryKeyExist, but tests for a value rather than a
            // key.
            bool answer = RegistryEx.DoesRegistryValueExist(this.CurrentHive, RegistryEx.GetFullKey(key));

            return answer;
        }

        /// <summary>
        /// Does the registry value exist.
        /// </summary>
        /// <param name="fullPathKey">The full path registry 'key' includes fully-formed Root path and value start]/&lt;end value&gt;</param>
        /// <returns>True if the value tied to a key exists, else false.</returns>
        public bool DoesRegistryFullPathValueExist(string fullPathKey)
        {
            bool answer = RegistryEx.DoesRegistryValueExist(this.CurrentHive, fullPathKey);

            return answer;
        }

        /// <summary>
        /// Gets the registry value as a string
        /// </summary>
        /// <param name="key">The key.</param>
        public string GetRegistryString(string key)
        {
            string answer = string.Empty;

            string subkeyValue = RegistryEx.GetFullKey(key);

            try
            {
                // No existence check first, so a missing value surfaces as a CustomActionException
                // rather than an empty string.
                answer = RegistryEx.GetRegistryValueString(this.CurrentHive, subkeyValue);
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "Failed to find expected registry [{0}\\{1}]", this.ToCurrentHiveText(), subkeyValue);
            }

            return answer;
        }

        /// <summary>
        /// Gets the registry value as a string
        /// </summary>
        /// <param name="fullkey">string version of full key path using INNO internal const name markers</param>
        /// <param name="hasHiveName">If true, means prefix of Hive Name is Hive is included in the string, else only key path string</param>
        public string GetFromFullRegistryString(string fullkey, bool hasHiveName=false)
        {
            string answer = string.Empty;

            string keyname   = fullkey;

            try
            {
                if (hasHiveName)
                {
                    // Only the hive prefix is removed; the rest is read as a path under
                    // CurrentHive, whatever hive the prefix named.
                    keyname   = RegistryEx.StripHive(fullkey);                }

                answer = RegistryEx.GetRegistryValueString(this.CurrentHive, keyname);
            }
            catch (System.Exception ex)
            {
                // keyname holds the stripped path if stripping finished, else the raw input, so
                // the message shows how far it got.
                throw new CustomActionException(ex, "Failed to find expected registry [{0}\\{1}]", this.ToCurrentHiveText(), keyname);
            }

            return answer;
        }

        /// <summary>
        /// Gets the registry value as a string (or given [or default] supplied value if value key is missing)
        /// </summary>
        /// <param name="key">The registry key that has a matching value setting that will be updated.</param>
        /// <param name="defaultValue">default value when no key match is found. Default is empty string.</param>
        public string GetRegistryValueString(string key, string defaultValue = "")
        {
            // Returned unchanged when the value is absent; only lookup errors throw.
            string answer = defaultValue;
            string fullkeyValue = string.Empty;

            try
            {

                // Done inside try so a failing root expansion is also wrapped with the hive in the
                // message.
                fullkeyValue = RegistryEx.GetFullKey(key);
                if (RegistryEx.DoesRegistryValueExist(this.CurrentHive, fullkeyValue))
                {
                    answer = RegistryEx.GetRegistryValueString(this.CurrentHive, fullkeyValue);
                }
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "Failed to find expected registry [{0}\\{1}]", this.ToCurrentHiveText(), fullkeyValue);
            }

            return answer;
        }

        /// <summary>
        /// Key is relative to the installer root; with canCreateIfMissing false the call fails if
        /// the key is missing.
        /// </summary>
        public void SetRegistryValueString(string key, string value, bool canCreateIfMissing=true)
        {
            string fullkeyValue = string.Empty;
            try
            {

                fullkeyValue = RegistryEx.GetFullKey(key);
                RegistryEx.SetRegistryValue(this.CurrentHive, fullkeyValue, value, canCreateIfMissing);
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "Failed to set registry [{0}\\{1}] value = [{2}] (CanCreateIfMissing = [{3}])", this.ToCurrentHiveText(), fullkeyValue, value, canCreateIfMissing);
            }
        }

        /// <summary>
        /// Same as SetRegistryValueString but the key is taken as a full path and not expanded.
        /// </summary>
        public void SetRegistryValueWithFullPathKey(string key, string value, bool canCreateIfMissing=true)
        {
            try
            {
                RegistryEx.SetRegistryValue(this.CurrentHive, key, value, canCreateIfMissing);
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "Failed to set registry [{0}\\{1}] value = [{2}] (CanCreateIfMissing = [{3}])", this.ToCurrentHiveText(), key, value, canCreateIfMissing);
            }
        }

        /// <summary>
        /// An empty or null tempAreaRoot means key is used as given, with no root added.
        /// </summary>
        public string GetNonStdRegValue(string tempAreaRoot, string key)
        {
            string answer = string.Empty;
            // A local copy keeps the check and the read on one hive.
            RegistryKey crntHive = this.CurrentHive;

           // Argument order is key then tempAreaRoot, as written; check CombineKey before swapping
           // them.
           string totalkey = string.IsNullOrEmpty(tempAreaRoot) ? key : RegistryEx.CombineKey(key, tempAreaRoot);

            try
            {
                if (RegistryEx.DoesRegistryValueExist(crntHive, totalkey))
                {
                    answer = RegistryEx.GetRegistryValueString(crntHive, totalkey);
                }
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "Failed to find expected registry [{0}\\{1}]", this.ToCurrentHiveText(), totalkey);
            }

            return answer;
        }

        /// <summary>
        /// Deleting a missing key is a no-op, so this can run more than once on uninstall.
        /// </summary>
        public void DeleteRegistryKeyWithFullPath(string fullPathKey)
        {
            try
            {
                if (this.DoesRegistryFullPathKeyExist(fullPathKey))
                {
                    RegistryEx.DeleteRegistryKey(this.CurrentHive, fullPathKey);
                }
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "Failed to delete registry [{0}\\{1}]", this.ToCurrentHiveText(), fullPathKey);
            }
        }

        /// <summary>
        /// Likewise a missing value is left alone rather than treated as an error.
        /// </summary>
        public void DeleteRegistryValueWithFullPath(string fullKeyValueName)
        {
            try
            {
                if (this.DoesRegistryFullPathValueExist(fullKeyValueName))
                {
                    RegistryEx.DeleteRegistryValue(this.CurrentHive, fullKeyValueName);
                }
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "Failed to delete registry value [{0}\\{1}]", this.ToCurrentHiveText(), fullKeyValueName);
            }
        }
        /// <summary>
        /// Source and target are full paths in CurrentHive; errors are wrapped with both paths.
        /// </summary>
        public void CloneRegistryKey(string srcRegNodeFullPath, string targetRegNodeFullPath)
        {
            try
            {
                RegistryEx.CloneRegistryKey(this.CurrentHive, srcRegNodeFullPath, targetRegNodeFullPath);
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "CloneRegistryKey failed [{0}] srcRegNodeFullPath=[{1}], string targetRegNodeFullPath=[{2}]", this.CurrentHiveName, srcRegNodeFullPath, targetRegNodeFullPath);
            }
        }

        /// <summary>
        /// Changes RegistryEx's shared root, which affects every later short-key call, not just
        /// this instance.
        /// </summary>
        public string SetRegistryRoot(string keyRoot)
        {
            RegistryEx.SetKeyRoot(keyRoot);
            return keyRoot;
        }

        // use when mixing and matching hives
        public bool DoesRegistryFullPathValueExistWithHive(RegHiveName hiveName, string fullPathKey)
        {
            bool doesExist = false;
            try
            {
                RegistryKey hive = ReadHiveFromEnum(hiveName);

                doesExist = RegistryEx.DoesRegistryValueExist(hive, fullPathKey);
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "DoesRegistryFullPathValueExistWithHive failed for [{0}\\{1}]", IfxLite.EnumDescHelper.ToDescription(hiveName), fullPathKey);
            }

            return doesExist;
        }

        // use when mixing and matching hives
        public string GetRegistryValueStringWithHive(RegHiveName hiveName, string fullKey, string defaultValue = "")
        {
            // Outside try, so a bad hive name escapes as ArgumentException, not
            // CustomActionException.
            RegistryKey hive = ReadHiveFromEnum(hiveName);

            string answer = defaultValue;

            try
            {
                if (RegistryEx.DoesRegistryValueExist(hive, fullKey))
                {
                    answer = RegistryEx.GetRegistryValueString(hive, fullKey);
                }
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "GetRegistryValueStringWithHive failed for [{0}\\{1}]", IfxLite.EnumDescHelper.ToDescription(hiveName), fullKey);
            }

            return answer;
        }

        public void DeleteRegistryValueWithFullPathWithHive(RegHiveName hiveName, string fullKeyValueName)
        {
            // Also outside try, as in GetRegistryValueStringWithHive.
            RegistryKey hive = ReadHiveFromEnum(hiveName);

            try
            {
                if (RegistryEx.DoesRegistryValueExist(hive, fullKeyValueName))
                {
                    RegistryEx.DeleteRegistryValue(hive, fullKeyValueName);
                }
            }
            catch (System.Exception ex)
            {
                throw new CustomActionException(ex, "DeleteRegistryValueWithFullPathWithHive failed for [{0}\\{1}]", IfxLite.EnumDescHelper.ToDescription(hiveName), fullKeyValueName);
            }
        }

        /// <summary>
        /// Maps each supported RegHiveName to its RegistryEx hive key; any other value throws.
        /// </summary>
        public static RegistryKey ReadHiveFromEnum(RegHiveName hiveName)
        {
            RegistryKey hive = null;

            switch (hiveName)
            {
                case RegHiveName.HKLM:
                    hive = RegistryEx.HKLM;
                    break;

                case RegHiveName.HKCC:
                    hive = RegistryEx.HKCC;
                    break;

                case RegHiveName.HKCR:
                    hive = RegistryEx.HKCR;
                    break;

                case RegHiveName.HKCU:
                    hive = RegistryEx.HKCU;
                    break;

                case RegHiveName.HKU:
                    hive = RegistryEx.HKU;
                    break;

                default:
                    throw new System.ArgumentException(string.Format("Unexpected switch type {0} with a value of {1}", typeof(RegHiveName), hiveName));
            }

            return hive;
        }

        /// <summary>
        /// Shows the stored name beside the hive actually held, so a mismatch between them shows up
        /// in logs.
        /// </summary>
        public string GetDiagnosticRegistrySettings()
        {
            StringBuilder sb = new StringBuilder();

            // An empty key yields just the installer root path.
            string installerRootKey = RegistryEx.GetFullKey(string.Empty);

            sb.AppendFormat("Apparent Reg Hive Name: [{0}]", this.CurrentHiveName).AppendLine();
            sb.AppendFormat("Actual Reg Hive Name:   [{0}]", this.CurrentHive.ToHiveName(true)).AppendLine();
            sb.AppendFormat("Installer ROOT Key:     [{0}\\{1}]", this.CurrentHive.ToHiveName(true), installerRootKey).AppendLine();

            string answer = sb.ToString();
            return answer;
        }

        #endregion Impl Of IRegHelper
    }
}
