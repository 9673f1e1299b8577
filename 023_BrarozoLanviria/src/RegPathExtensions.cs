/*
 * Provides IRegPathItem extension methods that reject a null item with ArgumentNullException and
 * otherwise pass its HIVE and RegPath to Framework.LocalRegEx, so registry reads, writes and
 * deletes all work from the same hive-plus-path shape.
 */
using Microsoft.Win32;
using System;
namespace Brarozo.Lanviria
{
    public static class RegPathExtensions
    {
        /// <summary>
        /// Checks for null before RegPathItem.AppendPath does, so a null item reports this message;
        /// fmt and args are validated and formatted there.
        /// </summary>
        public static IRegPathItem AppendPath(this IRegPathItem item, string fmt, params object[] args)
        {
            if (item == null)
            {
                throw new ArgumentNullException("item", "Null IRegPathItem item in AppendPath");
            }
            return Brarozo.Lanviria.Common.Reg.RegPathItem.AppendPath(item, fmt, args);
        }

        public static bool DoesRegistryKeyExist(this IRegPathItem item)
        {
            if (item == null)
            {
                throw new ArgumentNullException("item", "Null IRegPathItem item in DoesRegistryKeyExist");
            }
            return Framework.LocalRegEx.DoesRegistryKeyExist(item.HIVE, item.RegPath);
        }

        public static bool DoesRegistryValueExist(this IRegPathItem item)
        {
            if (item == null)
            {
                throw new ArgumentNullException("item", "Null IRegPathItem item in DoesRegistryValueExist");
            }
            return Framework.LocalRegEx.DoesRegistryValueExist(item.HIVE, item.RegPath);
        }

        /// <summary>
        /// Checks that the value exists first and returns defaultValue when it does not, so a
        /// missing value yields "" by default and never reaches LocalRegEx.GetRegistryValueString.
        /// This makes two registry calls per read.
        /// </summary>
        public static string GetRegistryValueString(this IRegPathItem item, string defaultValue = "")
        {
            if (item == null)
            {
                throw new ArgumentNullException("item", "Null IRegPathItem item in GetRegistryValueString");
            }
            string ret = defaultValue;
            if (DoesRegistryValueExist(item))
            {
                ret = Framework.LocalRegEx.GetRegistryValueString(item.HIVE, item.RegPath);
            }

            return ret;
        }

        /// <summary>
        /// canCreateKey is passed through unchanged; what happens when the key is missing is
        /// decided by LocalRegEx.
        /// </summary>
        public static void SetRegistryValue(this IRegPathItem item, string value, bool canCreateKey = false)
        {
            if (item == null)
            {
                throw new ArgumentNullException("item", "Null IRegPathItem item in SetRegistryValue");
            }
            Framework.LocalRegEx.SetRegistryValue(item.HIVE, item.RegPath, value, canCreateKey);
        }

        /// <summary>
        /// DeleteRegistryValue and DeleteRegistryKey both pass the same RegPath string, so one item
        /// can name either a key or a value depending on which method is called.
        /// </summary>
        public static void DeleteRegistryValue(this IRegPathItem item)
        {
            if (item == null)
            {
                throw new ArgumentNullException("item", "Null IRegPathItem item in DeleteRegistryValue");
            }
            Framework.LocalRegEx.DeleteRegistryValue(item.HIVE, item.RegPath);
        }

        public static void DeleteRegistryKey(this IRegPathItem item)
        {
            if (item == null)
            {
                throw new ArgumentNullException("item", "Null IRegPathItem item in DeleteRegistryKey");
            }
            Framework.LocalRegEx.DeleteRegistryKey(item.HIVE, item.RegPath);
        }
    }
}
