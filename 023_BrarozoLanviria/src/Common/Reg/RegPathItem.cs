/*
 * Holds a registry hive plus a key path and builds new items from existing ones. The two static
 * factories check their input, pass the path through FileUtils.TrimTrailingSlash and fill the
 * internal setters, so callers outside the assembly cannot change the values they get back.
 */
using Brarozo.IfxLite;
using Microsoft.Win32;
using System;

namespace Brarozo.Lanviria.Common.Reg
{
    internal class RegPathItem : IRegPathItem
    {
        public RegistryKey HIVE { get; internal set; }

        public string RegPath { get; internal set; }

        public static IRegPathItem AppendPath(IRegPathItem item, string fmt, params object[] args)
        {
            if (item == null)
            {
                throw new ArgumentNullException("item", @"In AppendPath");
            }
            if (string.IsNullOrWhiteSpace(fmt))
            {
                throw new ArgumentNullException("fmt", @"In AppendPath");
            }

            // The appendix is not trimmed, so any separators it carries are kept. A format item
            // with no matching argument makes string.Format throw FormatException.
            string appendix = string.Format(fmt, args);

            // The source item is left untouched, and the result shares its HIVE object.
            RegPathItem newItem = new RegPathItem()
            {
                HIVE = item.HIVE,
                RegPath = string.Format(@"{0}\{1}", FileUtils.TrimTrailingSlash(item.RegPath), appendix)
            };

            return newItem;
        }

        public static IRegPathItem CreateRegPathItem(RegistryKey hive, string regPath)
        {
            if (hive == null)
            {
                throw new ArgumentNullException("hive", @"In CreateRegPathItem");
            }
            // Whitespace-only paths are rejected here too, and the path is trimmed of surrounding
            // whitespace before the trailing-slash step.
            if (string.IsNullOrWhiteSpace(regPath))
            {
                throw new ArgumentNullException("regPath", @"In CreateRegPathItem");
            }

            RegPathItem newItem = new RegPathItem()
            {
                HIVE = hive,
                RegPath = FileUtils.TrimTrailingSlash(regPath.Trim())
            };

            return newItem;
        }

        public override string ToString()
        {
            // RegistryKey.ToString gives the key's name, such as HKEY_CURRENT_USER, so the output
            // looks like [HKEY_CURRENT_USER]\Software\....
            return string.Format(@"[{0}]\{1}", HIVE, RegPath);
        }
    }
}
