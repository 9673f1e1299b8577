/*
 * Static helpers over the Microsoft.Win32 registry API. Each helper takes one backslash path whose
 * last segment is a value name (or, for delete and clone, a subkey name) and whose leading part is
 * the parent key. One set of overloads takes an explicit hive. The string-extension read and write
 * overloads instead prefix the shared KEY_ROOT and target HKLM, and three of them throw
 * InvalidOperationException until SetKeyRoot has set that root. Each call opens the key it needs,
 * acts, and closes it, and the write, delete and clone paths close leftover refs in finally blocks
 * when an exception interrupts them. Writes can build missing intermediate keys, while WalkKeys
 * and CloneRegistryKey recurse through whole subtrees.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.Win32;

namespace Brarozo.Lanviria.Framework
{
    #region LocalRegEx Class - public static class

    /// <summary>
    /// Represents LocalRegEx Class
    /// </summary>
    public static partial class LocalRegEx
    {
        #region public static fields (enum types)

        //
        // used for remembering whether we need to flush the reg key settings
        //
        internal const bool OPEN_AS_READ_ONLY = false;
        /// <summary>
        /// Both are passed as the writable argument of OpenSubKey: false opens a key read-only, and
        /// true allows SetValue, CreateSubKey and deletes under it.
        /// </summary>
        internal const bool OPEN_AS_WRITABLE = true;

        //
        // Setup the registry top level nodes
        //
        public static readonly RegistryKey HKLM;
        public static readonly RegistryKey HKCU;
        public static readonly RegistryKey HKCR;
        public static readonly RegistryKey HKU;
        public static readonly RegistryKey HKCC;

        #endregion public static fields (enum types)

        /// <summary>
        /// Static, so one value is shared by every caller. It is empty until SetKeyRoot runs, and
        /// the guarded extension overloads reject an empty root.
        /// </summary>
        internal static string KEY_ROOT { get; set; }

        #region static constructor

        static LocalRegEx()
        {
            // RegistryView.Default gives the view that matches the process bitness, so a 32-bit
            // process on 64-bit Windows sees the redirected WOW6432Node parts of HKLM.
            HKLM = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Default);
            HKCU = RegistryKey.OpenBaseKey(RegistryHive.CurrentUser, RegistryView.Default);
            HKCR = RegistryKey.OpenBaseKey(RegistryHive.ClassesRoot, RegistryView.Default);
            HKU = RegistryKey.OpenBaseKey(RegistryHive.Users, RegistryView.Default);
            HKCC = RegistryKey.OpenBaseKey(RegistryHive.CurrentConfig, RegistryView.Default);

            //
            // init key root
            //
            KEY_ROOT = string.Empty;
        }
        #endregion static constructor

        #region key root

        /// <summary>
        /// The root should be hive-relative with no leading or trailing backslash, because
        /// CombineKey inserts exactly one separator between the root and the key.
        /// </summary>
        public static void SetKeyRoot(string keyRoot)
        {
            KEY_ROOT = keyRoot;
        }

        /// <summary>
        /// With KEY_ROOT set to "Software\A", the key "Setup\Dir" becomes "Software\A\Setup\Dir".
        /// </summary>
        public static string GetFullKey(this string key)
        {
            return key.CombineKey(KEY_ROOT);
        }

        #endregion key root

        #region public static boolean checkKeyExists( String key )

        /// <summary>
        /// This determines whether the specified key exists within the given hive.
        /// for example: Software\Control Panel
        /// </summary>
        /// <param name="hive">The registry hive.</param>
        /// <param name="key">The registry key.</param>
        /// <returns></returns>
        public static bool DoesRegistryKeyExist(RegistryKey hive, string key)
        {
            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(key))
            {
                throw new ArgumentNullException("key");
            }

            bool ret = false;
            // OpenSubKey returns null instead of throwing when the key is missing, so a null ref
            // means the key is absent; the using disposes an opened key at once.
            using (RegistryKey targetKey = (hive).OpenSubKey(key, LocalRegEx.OPEN_AS_READ_ONLY))
            {
                ret = (targetKey != null);
            }
            return ret;
        }

        #endregion public static boolean checkKeyExists( String key )

        #region public static boolean checkValueExists( String keyValueName )

        /// <summary>
        /// This determines whether the specified key value name exists.
        /// The parameter is the key beneath the key root + the value name,
        /// which is looked up in LocalMachine.
        /// </summary>
        /// <param name="keyValueName">The registry key and value name.</param>
        /// <returns></returns>
        public static bool DoesRegistryValueExist(this string keyValueName)
        {
            if (string.IsNullOrEmpty(KEY_ROOT))
            {
                throw new InvalidOperationException("RegistryEx.KEY_ROOT needs to be set before this method can be used");
            }

            // Resolves to HKLM\KEY_ROOT\keyValueName and then splits off the last segment as the
            // value name.
            return DoesRegistryValueExist(LocalRegEx.HKLM, keyValueName.GetFullKey());
        }

        public static bool DoesRegistryValueExist(RegistryKey hive, string keyValueName)
        {
            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(keyValueName))
            {
                throw new ArgumentNullException("keyValueName");
            }

            bool ret = false;
            // The path is split at its last backslash: "A\B\Val" opens "A\B" and queries "Val". A
            // path with no backslash makes GetParentKey throw ArgumentOutOfRangeException.
            using (RegistryKey regKey = (hive).OpenSubKey(keyValueName.GetParentKey(), LocalRegEx.OPEN_AS_READ_ONLY))
            {
                if (regKey != null)
                {
                    object data = regKey.GetValue(keyValueName.GetValueName());
                    // GetValue returns null only for a missing value, so a value that exists with
                    // empty data still counts as present.
                    ret = (data != null);
                }
            }

            return ret;
        }

        #endregion public static boolean checkValueExists( String keyValueName )

        #region public static method getRegistryValueString()

        public static string GetRegistryValueString(this string key) 
        {
            if (string.IsNullOrEmpty(KEY_ROOT))
            {
                throw new InvalidOperationException("RegistryEx.KEY_ROOT needs to be set before this method can be used");
            }

            return GetRegistryValueString(LocalRegEx.HKLM, key.GetFullKey());
        }

        /// <summary>
        /// Returns defaultValue whenever the parent key or the value is absent, instead of throwing
        /// as the other read overloads do. This costs two opens of the parent key, one to check and
        /// one to read.
        /// </summary>
        public static string GetRegistryValueString(this string key, string defaultValue)
        {
            string retVal = defaultValue;

            string actualKey = key.GetFullKey();
            if (DoesRegistryValueExist(LocalRegEx.HKLM, actualKey))
            {
                retVal = GetRegistryValueString(LocalRegEx.HKLM, actualKey);
            }

            return retVal;
        }

        public static string GetRegistryValueString(this RegistryKey hive, string key)
        {
            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(key))
            {
                throw new ArgumentNullException("key");
            }

            string retVal = string.Empty;

            string parentKey = key.GetParentKey();
            // A missing parent key is an error here (InvalidDataException), but a missing value
            // under an existing key yields string.Empty through GetValue's default argument.
            if (DoesRegistryKeyExist(hive, parentKey))
            {
                using (RegistryKey targetKey = (hive).OpenSubKey(parentKey))
                {
                    // The cast expects string data; a DWORD, binary or multi-string value makes it
                    // throw InvalidCastException.
                    retVal = (string)targetKey.GetValue(key.GetValueName(), string.Empty);
                }
            }
            else
            {
                throw new System.IO.InvalidDataException(HiveKeyMessage(hive, parentKey, "Failed to find expected key"));
            }

            return retVal;
        }

        #endregion public static method getRegistryValueString()

        #region public static method SetRegistryValue()

        public static void SetRegistryValue(RegistryKey hive, string key, string value, bool canCreateKey)
        {

            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(key))
            {
                throw new ArgumentNullException("key");
            }
            if (value == null)
            {
                throw new ArgumentNullException("value");
            }

            // The string is passed on as an object, and SetValue infers REG_SZ from a string.
            SetRegistryValueObject(hive, key, (object)value, canCreateKey);
        }

        /// <summary>
        /// canCreateKey defaults to true here, so missing keys under KEY_ROOT are created on
        /// demand; the hive overload requires the caller to choose.
        /// </summary>
        public static void SetRegistryValue(this string key, string value, bool canCreateKey = true)
        {
            if (string.IsNullOrEmpty(KEY_ROOT))
            {
                throw new InvalidOperationException("RegistryEx.KEY_ROOT needs to be set before this method can be used");
            }

            SetRegistryValueObject(LocalRegEx.HKLM, key.GetFullKey(), value, canCreateKey);
        }

        /// <summary>
        /// Does the same lookup as GetRegistryValueString but returns the raw object, so other
        /// kinds come back typed (int for DWORD, byte[] for binary). A missing value returns
        /// string.Empty, not null.
        /// </summary>
        internal static object GetRegistryValueObject(RegistryKey hive, string key)
        {
            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(key))
            {
                throw new ArgumentNullException("key");
            }

            object retVal = null;

            string parentKey = key.GetParentKey();
            if (DoesRegistryKeyExist(hive, parentKey))
            {
                using (RegistryKey targetKey = (hive).OpenSubKey(parentKey))
                {
                    retVal = targetKey.GetValue(key.GetValueName(), string.Empty);
                }
            }
            else
            {
                throw new System.IO.InvalidDataException(HiveKeyMessage(hive, parentKey, "Failed to find expected key"));
            }

            return retVal;
        }

        

        internal static void SetRegistryValueObject(RegistryKey hive, string key, object value, bool canCreateKey)
        {

            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(key))
            {
                throw new ArgumentNullException("key");
            }
            if (value == null)
            {
                throw new ArgumentNullException("value");
            }

            string parentKey = key.GetParentKey();
            string valueName = key.GetValueName();

            bool haveParentKey = DoesRegistryKeyExist(hive, parentKey);
            // With canCreateKey false, a missing parent is an error. With it true, the else branch
            // below opens or creates each segment in turn.
            if (!canCreateKey && !haveParentKey)
            {
                throw new System.IO.InvalidDataException(HiveKeyMessage(hive, parentKey, string.Format("Unable to set value [{0}]. Failed to find expected", value)));
            }

            if (haveParentKey)
            {
                RegistryKey parentKeyRef = null;
                try
                {
                    // The key is opened writable because SetValue on a read-only ref throws
                    // UnauthorizedAccessException. Setting the local to null after Close tells the
                    // finally block that nothing is left to close.
                    parentKeyRef = (hive).OpenSubKey(parentKey, LocalRegEx.OPEN_AS_WRITABLE);
                    parentKeyRef.SetValue(valueName, value);
                    parentKeyRef.Close();
                    parentKeyRef = null;
                }
                finally
                {
                    if (parentKeyRef != null)
                    {
                        parentKeyRef.Close();
                    }
                }
            }
            else
            {
                //
                // split up the value and go one by one
                //
                string[] segments = parentKey.Split('\\');
                // The first segment is opened but never created, so it must already exist directly
                // under the hive. For example, "Software\A\B" needs Software to exist and builds A
                // and B as needed.
                string keyHive = segments[0];

                List<RegistryKey> hiveParentRefs = new List<RegistryKey>();

                RegistryKey hiveParentRef = null;
                try
                {
                    hiveParentRef = (hive).OpenSubKey(keyHive, LocalRegEx.OPEN_AS_WRITABLE);
                    if (hiveParentRef != null)
                    {
                        hiveParentRefs.Add(hiveParentRef);

                        // i indexes the deepest ref opened so far. Each segment opens or creates a
                        // child of hiveParentRefs[i] and appends it, so after the loop
                        // hiveParentRefs[i] is the full parent key. For "Software\A\B" the list
                        // ends as [Software, A, B] with i = 2.
                        int i = 0;
                        foreach (var keySegment in segments.Skip(1))
                        {
                            RegistryKey subKeyRef = hiveParentRefs[i].OpenSubKey(keySegment, LocalRegEx.OPEN_AS_WRITABLE);
                            if (subKeyRef != null)
                            {
                                hiveParentRefs.Add(subKeyRef);
                                i += 1;
                            }
                            else
                            {
                                // create it explicitly instead -- set the ref that was created
                                subKeyRef = hiveParentRefs[i].CreateSubKey(keySegment);
                                // CreateSubKey returns null when creation fails, and that is
                                // turned into an InvalidDataException naming the segment.
                                if (subKeyRef != null)
                                {
                                    hiveParentRefs.Add(subKeyRef);
                                    i += 1;
                                }
                                else
                                {
                                    throw new System.IO.InvalidDataException(HiveKeyMessage(hiveParentRefs[i], keySegment, string.Format("Failed to create key [{0}]", keySegment)));
                                }
                            }
                        }

                        hiveParentRefs[i].SetValue(valueName, value);

                        //
                        // once we have completed, go back and close each key ref
                        //
                        hiveParentRefs.Reverse();
                        // Reversing the list closes children before their parents, and clearing it
                        // afterwards stops the finally loop from closing the same refs again.
                        foreach (var registryKeyRef in hiveParentRefs)
                        {
                            registryKeyRef.Close();
                        }                        
                        hiveParentRefs.Clear();
                    }
                    else
                    {
                        throw new System.IO.InvalidDataException(HiveKeyMessage(hive, keyHive, string.Format("Failed to find expected registry key {0}.", keyHive)));
                    }

                    hiveParentRef.Close();
                    hiveParentRef = null;
                }
                finally
                {
                    // The list is non-empty here only if an exception interrupted the walk; this
                    // loop then closes whatever refs had been opened.
                    foreach (var registryKeyRef in hiveParentRefs)
                    {
                        registryKeyRef.Close();
                    }
                    if (hiveParentRef != null)
                    {
                        hiveParentRef.Close();
                    }
                }
            }
        }

        #endregion public static method SetRegistryValue()

        #region WalkKeys() / WalkKeyValues()

        /// <summary>
        /// Returns a flat list in depth-first pre-order. Each key's full name comes first
        /// (RegistryKey.Name, which starts with the hive name, such as HKEY_LOCAL_MACHINE), then
        /// that key's values as "KeyName\ValueName", then its subkeys. Throws InvalidDataException
        /// if rootNode is absent.
        /// </summary>
        public static IEnumerable<string> WalkKeys(RegistryKey hive, string rootNode)
        {
            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(rootNode))
            {
                throw new ArgumentNullException("rootNode");
            }

            List<string> keys = new List<string>();

            if (DoesRegistryKeyExist(hive, rootNode))
            {
                RegistryKey regKey = (hive).OpenSubKey(rootNode);
                WalkTree(regKey, keys);
                regKey.Close();
            }
            else
            {
                throw new System.IO.InvalidDataException(HiveKeyMessage(hive, rootNode, "Failed to find expected key"));
            }

            return keys;
        }

        /// <summary>
        /// Lists only the values directly on regKey, each as "regKey.Name\valueName", without
        /// descending into subkeys. A key with no values gives an empty list.
        /// </summary>
        public static IEnumerable<string> WalkKeyValues(RegistryKey regKey)
        {
            List<string> keys = new List<string>();

            if (regKey.ValueCount != 0)
            {
                keys.AddRange(regKey.GetValueNames().Select(v => v.CombineKey(regKey.Name)));
            }

            return keys;
        }

        /// <summary>
        /// Recursion depth follows the nesting depth of the keys. If the unnamed default value is
        /// set, it appears in GetValueNames as "", so its entry ends in a backslash.
        /// </summary>
        private static void WalkTree(RegistryKey regKey, List<string> keys)
        {
            keys.Add(regKey.Name);

            if (regKey.ValueCount != 0)
            {
                keys.AddRange(regKey.GetValueNames().Select(v => v.CombineKey(regKey.Name)));
            }

            if (regKey.SubKeyCount != 0)
            {
                foreach (string subKeyName in regKey.GetSubKeyNames())
                {
                    RegistryKey subKey = regKey.OpenSubKey(subKeyName);
                    WalkTree(subKey, keys);
                    subKey.Close();
                }
            }
        }

        #endregion WalkKeys() / WalkKeyValues()

        #region Utiity functions

        /// <summary>
        /// The arguments read in reverse order of the result: "B".CombineKey("A") gives "A\B".
        /// </summary>
        public static string CombineKey(this string key, string parent)
        {
            return string.Format(@"{0}\{1}", parent, key);
        }

        /// <summary>
        /// Drops everything up to and including the first backslash, turning a RegistryKey.Name
        /// such as "HKEY_CURRENT_USER\Software\A" into "Software\A". A string with no backslash
        /// comes back whole, because IndexOf's -1 plus one is 0.
        /// </summary>
        public static string StripHive(this string key)
        {
            int pos = key.IndexOf('\\') + 1;
            return key.Substring(pos);
        }

        /// <summary>
        /// Returns everything before the last backslash, so "A\B\C" gives "A\B". The input must
        /// contain a backslash, since -1 as the Substring length throws
        /// ArgumentOutOfRangeException.
        /// </summary>
        public static string GetParentKey(this string keyValueName)
        {
            int pos = keyValueName.LastIndexOf('\\');
            string retVal = keyValueName.Substring(0, pos);
            return retVal;
        }

        /// <summary>
        /// Returns everything after the last backslash, so "A\B\C" gives "C". A string with no
        /// backslash comes back whole.
        /// </summary>
        public static string GetValueName(this string keyValueName)
        {
            int pos = keyValueName.LastIndexOf('\\');
            string retVal = keyValueName.Substring(pos + 1);
            return retVal;
        }

        #region private static string HiveKeyMessage( RegistryKey hive, String key, string action )

        /// <summary>
        /// Functions to format the messages so they read nicely.
        /// </summary>
        /// <param name="hive">
        /// The registry hive.
        /// </param>
        /// <param name="key">
        /// The registry key.
        /// </param>
        /// <param name="action">
        /// The action that failed.
        /// </param>
        /// <returns>
        /// A formated message.
        /// </returns>
        private static string HiveKeyMessage(RegistryKey hive, string key, string action)
        {
            // RegistryKey.ToString returns the key's name, so a message reads like "Failed to find
            // expected key registry key HKEY_LOCAL_MACHINE\A\B".
            return string.Format(@"{0} registry key {1}\{2}", action, hive, key);
        }

        #endregion private static string HiveKeyMessage( RegistryKey hive, String key, string action )

        #endregion Utiity functions

        #region DeleteRegistryValue / DeleteRegistryKey

        public static void DeleteRegistryValue(RegistryKey hive, string key)
        {
            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(key))
            {
                throw new ArgumentNullException("key");
            }

            RegistryKey parentKeyRef = null;
            try
            {
                // The parent key must already exist, and DeleteValue throws ArgumentException when
                // the named value is missing.
                parentKeyRef = (hive).OpenSubKey(key.GetParentKey(), LocalRegEx.OPEN_AS_WRITABLE);
                parentKeyRef.DeleteValue(key.GetValueName());
                parentKeyRef.Close();
                parentKeyRef = null;
            }
            finally
            {
                if (parentKeyRef != null)
                {
                    parentKeyRef.Close();
                }
            }
        }

        public static void DeleteRegistryKey(RegistryKey hive, string key)
        {
            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(key))
            {
                throw new ArgumentNullException("key");
            }

            RegistryKey parentKeyRef = null;
            try
            {
                parentKeyRef = (hive).OpenSubKey(key.GetParentKey(), LocalRegEx.OPEN_AS_WRITABLE);
                // The last path segment is treated as a subkey name, and DeleteSubKeyTree removes
                // that subkey with all its descendants and values.
                parentKeyRef.DeleteSubKeyTree(key.GetValueName());
                parentKeyRef.Close();
                parentKeyRef = null;
            }
            finally
            {
                if (parentKeyRef != null)
                {
                    parentKeyRef.Close();
                }
            }
        }

        #endregion DeleteRegistryValue / DeleteRegistryKey

        #region CloneRegistryKey

        public static void CloneRegistryKey(RegistryKey hive, string sourceKey, string destinationKey)
        {
            if (hive == null)
            {
                throw new ArgumentNullException("hive");
            }
            if (string.IsNullOrEmpty(sourceKey))
            {
                throw new ArgumentNullException("sourceKey");
            }
            if (string.IsNullOrEmpty(destinationKey))
            {
                throw new ArgumentNullException("destinationKey");
            }

            RegistryKey destinationParentKeyRef = null;
            RegistryKey sourceParentKeyRef = null;

            RegistryKey destinationKeyRef = null;
            RegistryKey sourceKeyRef = null;

            try
            {
                destinationParentKeyRef = (hive).OpenSubKey(destinationKey.GetParentKey(), LocalRegEx.OPEN_AS_WRITABLE);

                // Missing destination parents are built one level at a time. For "Software\A\B\C"
                // the loop visits "Software", "Software\A" and "Software\A\B", creating each
                // absent one under its own parent. At the last of these (i == Length - 2) it opens
                // the key writable as the destination parent.
                if (destinationParentKeyRef == null)
                {
                    //
                    // make sure that the parent key exists so that we can create the new destinationKey structure beneath it
                    //
                    string[] segments = destinationKey.Split('\\');
                    string saveSegment = "";
                    for (int i = 0; i < segments.Count() - 1; i++)
                    {
                        if (saveSegment != string.Empty)
                        {
                            saveSegment = string.Format(@"{0}\{1}", saveSegment, segments[i]);
                        }
                        else 
                        {
                            saveSegment = segments[0];
                        }

                        RegistryKey testRef = hive.OpenSubKey(saveSegment);
                        if (testRef != null)
                        {
                            testRef.Close();
                        }
                        else
                        {
                            RegistryKey newParentRef = hive.OpenSubKey(saveSegment.GetParentKey(), LocalRegEx.OPEN_AS_WRITABLE);
                            // The using disposes the new subkey at once, because only its
                            // existence matters at this step.
                            using (newParentRef.CreateSubKey(segments[i])) { }
                            newParentRef.Close();
                        }

                        // is this the parent of the complete destination key?
                        if (i == segments.Count() - 2)
                        {
                            // it is, set the destination/parent key
                            destinationParentKeyRef = hive.OpenSubKey(saveSegment, LocalRegEx.OPEN_AS_WRITABLE);
                        }
                    }
                }

                // The source side only needs read access, so its parent is opened read-only.
                sourceParentKeyRef = (hive).OpenSubKey(sourceKey.GetParentKey());

                if (destinationParentKeyRef == null)
                {
                    destinationParentKeyRef = (hive).OpenSubKey(destinationKey.GetParentKey(), LocalRegEx.OPEN_AS_WRITABLE);
                }

                //
                // now that we have the parent refs, get the ref to the new destination key to clone into
                //
                destinationKeyRef = destinationParentKeyRef.CreateSubKey(destinationKey.GetValueName());
                
                //
                // and then the ref for the source key, to read from
                //
                sourceKeyRef = sourceParentKeyRef.OpenSubKey(sourceKey.GetValueName());
                
                
                // CreateSubKey opens the destination if it already exists, so cloning onto an
                // existing key merges the two. Values with the same names are overwritten, and
                // other existing values and subkeys stay.
                RecurseCopyKey(sourceKeyRef, destinationKeyRef);

                sourceKeyRef.Close();
                destinationKeyRef.Close();
                destinationParentKeyRef.Close();
                sourceParentKeyRef.Close();

                sourceKeyRef = null;
                destinationKeyRef = null;
                sourceParentKeyRef = null;
                destinationParentKeyRef = null;
            }
            finally
            {
                if (destinationParentKeyRef != null)
                {
                    destinationParentKeyRef.Close();
                }
                if (sourceParentKeyRef != null)
                {
                    sourceParentKeyRef.Close();
                }

                if (destinationKeyRef != null)
                {
                    destinationKeyRef.Close();
                }
                if (sourceKeyRef != null)
                {
                    sourceKeyRef.Close();
                }
            }
        }

        private static void RecurseCopyKey(RegistryKey sourceKey, RegistryKey destKey)
        {
            foreach (string v in sourceKey.GetValueNames())
            {
                // DoNotExpandEnvironmentNames keeps REG_EXPAND_SZ data as stored, for example
                // "%SystemRoot%\x" rather than the expanded path. Passing GetValueKind to SetValue
                // keeps each value's original type.
                object objValue = sourceKey.GetValue(v, null, RegistryValueOptions.DoNotExpandEnvironmentNames);
                RegistryValueKind valKind = sourceKey.GetValueKind(v);
                destKey.SetValue(v, objValue, valKind);
            }

            // Subkeys are copied depth-first, and each source and destination pair is closed
            // before the next sibling is opened. Open handles therefore grow with nesting depth,
            // not with the number of keys.
            foreach (string sourceSubKeyName in sourceKey.GetSubKeyNames())
            {
                RegistryKey sourceSubKey = null;
                RegistryKey destSubKey = null;

                try
                {
                    sourceSubKey = sourceKey.OpenSubKey(sourceSubKeyName);

                    //
                    // open the destination key & crete it if it does not exist
                    //
                    destSubKey = destKey.CreateSubKey(sourceSubKeyName);
                    
                    RecurseCopyKey(sourceSubKey, destSubKey);

                    destSubKey.Close();
                    sourceSubKey.Close();
                    destSubKey = null;
                    sourceSubKey = null;
                }
                finally
                {
                    if (destSubKey != null)
                    {
                        destSubKey.Close();
                    }
                    if (sourceSubKey != null)
                    {
                        sourceSubKey.Close();
                    }
                }
            }
        }

        #endregion CloneRegistryKey

    }
    #endregion LocalRegEx Class - public static class
}
