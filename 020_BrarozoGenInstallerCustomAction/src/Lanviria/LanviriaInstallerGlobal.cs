/*
 * Gathers Lanviria installer lookups and names. One extension reads the sub-type key from the
 * method data and a converter maps that key to a sub type. Nested classes hold temp registry
 * paths, registry paths and session property names. The temp paths are built from a shared root on
 * each read, and the session key name matches the item the extension reads.
 */
using Brarozo.Lanviria;

// ReSharper disable once CheckNamespace
namespace Brarozo.GenInstaller.CustomAction.Lanviria
{
    public static class LanviriaInstallerGlobal
    {
        /// <summary>
        /// Because this is an extension, callers write helper.GetLanviriaSubTypeKey(). The item
        /// name is the same text as Sess.PRODUCT_KEY_IN_SESSION.
        /// </summary>
        public static string GetLanviriaSubTypeKey(this IUniversalHelper helper)
        {
            return helper.Model.MethodData.MiscDataItemAsString("LANVIRIA_SUBTYPE_KEY");
        }

        /// <summary>
        /// Reads the key again on every call and maps it through LanviriaGlobal, so nothing is
        /// cached here.
        /// </summary>
        internal static ILanviriaInstallerSubType GetSubType(IUniversalHelper helper)
        {
            ILanviriaInstallerSubType iicst = LanviriaGlobal.FromProductKeyToInstallerSubType(GetLanviriaSubTypeKey(helper));
            return iicst;
        }

        
        public static class TempReg
        {
            /// <summary>
            /// Both suffixes start with a backslash, so appending one to the temp root gives a name
            /// one level below it.
            /// </summary>
            public const string DEFAULT_REGKEY_TEMP_ARE_DATA_FILES_BACKED_UP = "\\Flag: Are data files backed up";
            public const string DEFAULT_REGKEY_TEMP_DATA_FILES_TIMESTAMP = "\\Backup Timestamp";

            /// <summary>
            /// Computed on each read, so the root's current value is always used.
            /// </summary>
            public static string REGKEY_TEMP_ARE_DATA_FILES_BACKED_UP
            {
                get
                {
                    return AGlobal.TempReg.REGKEY_TEMP_ROOT + DEFAULT_REGKEY_TEMP_ARE_DATA_FILES_BACKED_UP;
                }
            }
                
            public static string REGKEY_TEMP_DATA_FILES_TIMESTAMP
            {
                get
                {
                    return AGlobal.TempReg.REGKEY_TEMP_ROOT + DEFAULT_REGKEY_TEMP_DATA_FILES_TIMESTAMP;
                }
            }
        }

        public static class Reg
        {
            // Software\BRAROZO Lanviria\Lanviria\CurrentInstallSubTypeKey
            public const string PRODUCT_KEY_IN_REG = "Software\\BRAROZO Lanviria\\Lanviria\\CurrentInstallSubTypeKey";



            public static class Installer
            {
                /// <summary>
                /// These are verbatim strings, so the single backslash is a literal path separator.
                /// </summary>
                public const string KT_INTERNAL_NUMBER_ACC = @"Z_Active\KT Internal Number Accountant";
                public const string KT_INTERNAL_NUMBER_PAY = @"Z_Active\KT Internal Number Payroll";
                public const string KT_INTERNAL_NUMBER_COMPAC = @"Z_Active\KT Internal Number Compac";

            }
        }

        public static class Sess
        {
            public const string PRODUCT_KEY_IN_SESSION = "LANVIRIA_SUBTYPE_KEY";
            /// <summary>
            /// This is the same session name that NavHelper writes the data directory into.
            /// </summary>
            public const string DATA_TARGET_DIR = "DATABASEDIR";

            public const string KT_INTERNAL_NUMBER_ACC = "KT_INTERNAL_NUMBER_ACC";
            public const string KT_INTERNAL_NUMBER_PAY = "KT_INTERNAL_NUMBER_PAY";
            public const string KT_INTERNAL_NUMBER_COMPAC = "KT_INTERNAL_NUMBER_COMPAC";
        }
    }
}
