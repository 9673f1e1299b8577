/*
 * Holds the product's shared constants and mutable global state. PRODUCT_KEY selects one of three
 * sub-types in DefaultSettings, and ClientIdAccessDatabase, GetCurrentComponentBuildNumber and
 * FromProductKeyToInstallerSubType all go through that choice. Reset, run by the static
 * constructor, empties PRODUCT_KEY, restores PRODUCT_REG_ROOT and rebuilds the legacy folder and
 * registry roots in OldStyleInstallation. Until PRODUCT_KEY holds a known key, any member that
 * asks DefaultSettings for the sub-type throws InvalidOperationException. Legacy paths and
 * registry items are recomputed on each read from settable roots, so a changed root takes effect
 * immediately.
 */
using System;

namespace Brarozo.Lanviria
{
    public static class LanviriaGlobal
    {
        public static class AccessGlobal
        {
            #region Exe

            /// <summary>
            /// Executable file name only, with no folder.
            /// </summary>
            public const string ACCESS_QUERY_EXE = "Brarozo.Lanviria.AccessQueryRunner.exe";

            #endregion Exe

            #region Access parameters

            public const string ACCESS_QUERY_ACTION = "ACTION";

            public const string ACCESS_QUERY_OUTPUT_FILE = "OUTPUT";

            public const string ACCESS_QUERY_DATA_DIR = "DATADIR";

            public const string ACCESS_QUERY_PRODUCT = "PRODUCT";

            public const string ACCESS_QUERY_CLIENT_ID = "CLIENTID";

            #endregion Access parameters

            #region Client Id

            public static class ClientId
            {
                public const string ACCESS_QUERY_GET_CLIENT_ID = "GET_CLIENT_ID";

                public const string ACCESS_QUERY_UPDATE_CLIENT_ID = "UPDATE_CLIENT_ID";

                public const string COLUMN_CLIENT_ID = "UserID";

                public const string COLUMN_CLIENT_ID_TYPE = "TEXT(50)";

                public const string TABLE_CLIENT_ID = "Config";

                public const string DBFILE_CLIENT_ID = @"CM+\ClientDB09A.mdb";

                /// <summary>
                /// Only the accountant-suite and payroll sub-types get DBFILE_CLIENT_ID, a path
                /// with no drive or root; Compac gets the literal UNKNOWN_TABLE. This throws like
                /// GetDefaultSettings when PRODUCT_KEY is unset or unknown.
                /// </summary>
                public static string ClientIdAccessDatabase
                {
                    get
                    {
                        ILanviriaInstallerSubType subProduct = LanviriaGlobal.DefaultSettings.GetDefaultSettings();

                        bool userMightHaveClientID = subProduct.IsAccountantSuite || subProduct.IsPayroll;

                        return userMightHaveClientID ? DBFILE_CLIENT_ID : @"UNKNOWN_TABLE";
                    }
                }
            }

            #endregion Client Id
        }

        public const string ACCESS_QUERY_EMPTY_RESPONSE = "[EMPTY]";

        public static class CustomerDetails
        {
            public const string TRIAL_CUSTOMER_REF = "IAS-000000";
        }

        /// <summary>
        /// Runs once before any static member is first used, so PRODUCT_KEY starts empty and the
        /// registry root starts at its default.
        /// </summary>
        static LanviriaGlobal()
        {
            Reset();
        }

        /// <summary>
        /// Can be called again to return the globals to their defaults. Calling OldStyleReset
        /// touches OldStyleInstallation, whose own static constructor runs OldStyleReset first, so
        /// the first call runs it twice with the same result.
        /// </summary>
        internal static void Reset()
        {
            PRODUCT_KEY = string.Empty;

            // Every RegInstall*RootKey on the sub-types is built from this value.
            PRODUCT_REG_ROOT = @"Software\BRAROZO Lanviria";
            OldStyleInstallation.OldStyleReset();
        }

        public static string PRODUCT_KEY { get; set; }

        public static string PRODUCT_REG_ROOT { get; set; }

        public const string INSTALL_DIRECTORY_LABEL = @"Install directory";

        public const string DATA_DIRECTORY_LABEL = @"Data directory";

        /// <summary>
        /// Maps PRODUCT_KEY to a position in DefaultSettings._subProducts, ignoring case: KTIME_ACC
        /// gives 0, ktime_pay gives 1 and KTIME_COMPAC gives 2. An empty key, KEY_COMMON or any
        /// other string leaves idx at -1 and throws InvalidOperationException naming the key.
        /// </summary>
        public static int LanviriaInstallSubTypeIndex
        {
            get
            {
                int idx = -1;

                if (string.Equals(PRODUCT_KEY, LanviriaGlobal.KEY_ACCOUNTANT_SUITE, StringComparison.OrdinalIgnoreCase))
                {
                    idx = 0;
                }
                else if (string.Equals(PRODUCT_KEY, LanviriaGlobal.KEY_PAYROLL, StringComparison.OrdinalIgnoreCase))
                {
                    idx = 1;
                }
                else if (string.Equals(PRODUCT_KEY, LanviriaGlobal.KEY_COMPAC, StringComparison.OrdinalIgnoreCase))
                {
                    idx = 2;
                }

                if (idx == -1)
                {
                    string EMsg = string.Format(@"Lanviria product [{0}] not defined", PRODUCT_KEY);
                    throw new InvalidOperationException(EMsg);
                }

                return idx;
            }
        }


        /// <summary>
        /// This extension on string changes global state: it stores key in PRODUCT_KEY and then
        /// returns the shared sub-type for it. A key that matches apart from case is not stored
        /// again, so the earlier spelling stays. An unknown key is still stored before
        /// GetDefaultSettings throws, so later reads keep failing until a known key is set.
        /// </summary>
        public static ILanviriaInstallerSubType FromProductKeyToInstallerSubType(this string key)
        {
            // Whitespace-only keys are also rejected with ArgumentNullException.
            if (string.IsNullOrWhiteSpace(key))
            {
                throw new ArgumentNullException("key");
            }

            if (!string.Equals(PRODUCT_KEY, key, StringComparison.OrdinalIgnoreCase))
            {
                PRODUCT_KEY = key;
            }

            ILanviriaInstallerSubType idx = DefaultSettings.GetDefaultSettings();

            return idx;
        }

        /// <summary>
        /// These are the product keys matched by LanviriaInstallSubTypeIndex; KEY_COMMON is not
        /// among them.
        /// </summary>
        public const string KEY_ACCOUNTANT_SUITE = @"KTIME_ACC";

        public const string KEY_PAYROLL = @"KTIME_PAY";

        public const string KEY_COMPAC = @"KTIME_COMPAC";

        public const string KEY_COMMON = @"KTIME_COMMON";

        /// <summary>
        /// Creates the three sub-type objects once, when this class is first used, and hands out
        /// the same instances on every call, so a change made to one is seen by all later callers.
        /// </summary>
        public static class DefaultSettings
        {
            /// <summary>
            /// The order must match the indices in LanviriaInstallSubTypeIndex; reordering either
            /// one maps keys to the wrong product.
            /// </summary>
            private static ILanviriaInstallerSubType[] _subProducts = new ILanviriaInstallerSubType[]
            {
                LanviriaInstallerFactory.CreateAccountantSuiteInstallerSubType(),
                LanviriaInstallerFactory.CreatePayrollInstallerSubType(),
                LanviriaInstallerFactory.CreateCompacInstallerSubType()
            };

            /// <summary>
            /// These are the same folder names that Directories combines with its root folders.
            /// </summary>
            public const string DEFAULT_INSTALL_DIR_NAME = @"Lanviria";

            public const string DEFAULT_DATA_DIR_NAME = @"Lanviria Data";

            /// <summary>
            /// Throws whatever LanviriaInstallSubTypeIndex throws when PRODUCT_KEY is unset or
            /// unknown.
            /// </summary>
            public static ILanviriaInstallerSubType GetDefaultSettings()
            {
                int idx = LanviriaInstallSubTypeIndex;

                return _subProducts[idx];
            }
        }

        /// <summary>
        /// Legacy install locations: the folder roots and the HKCU registry root are settable, and
        /// every path or IRegPathItem below is derived from them on each read.
        /// </summary>
        public static class OldStyleInstallation
        {
            public const string PRACTICE_MANAGER_EXENAME = "PracticeManager.exe";

            public const string TAX2018_HELPNAME = "PSTax2018.chm";

            static OldStyleInstallation()
            {
                OldStyleReset();
            }

            internal static void OldStyleReset()
            {
                OLD_STYLE_ACC_PLUS_INSTALL_DIR = Directories.DefaultProgFilesInstallRootDir();
                OLD_STYLE_WINDOWS_DIR = Directories.DefaultWindowsDir();
                OLD_STYLE_VIRTUAL_WINDOWS_DIR = Directories.VirtualWindowsDir();
                OLD_STYLE_REG_CU_ROOT = @"Software\VB and VBA Program Settings";
            }

            #region Accountant Plus Installation

            public static string OLD_STYLE_ACC_PLUS_INSTALL_DIR { get; set; }

            /// <summary>
            /// Each derived path is rebuilt on every read, so changing
            /// OLD_STYLE_ACC_PLUS_INSTALL_DIR takes effect at once. Example: the root plus "Tax"
            /// gives ...\Lanviria\Tax.
            /// </summary>
            public static string OLD_STYLE_ACC_TAX2018_INSTALL_DIR
            {
                get
                {
                    return System.IO.Path.Combine(OLD_STYLE_ACC_PLUS_INSTALL_DIR, "Tax");
                }
            }

            public static string OLD_STYLE_ACC_CM_PLUS_INSTALL_DIR
            {
                get
                {
                    return System.IO.Path.Combine(OLD_STYLE_ACC_PLUS_INSTALL_DIR, "CM+");
                }
            }

            public static string OLD_STYLE_ACC_TAX2018_INSTALL_FILE
            {
                get
                {
                    return System.IO.Path.Combine(OLD_STYLE_ACC_TAX2018_INSTALL_DIR, TAX2018_HELPNAME);
                }
            }

            /// <summary>
            /// With the default root this gives &lt;install root&gt;\CM+\PracticeManager.exe.
            /// </summary>
            public static string OLD_STYLE_ACC_CM_PLUS_INSTALL_EXE
            {
                get
                {
                    return System.IO.Path.Combine(OLD_STYLE_ACC_CM_PLUS_INSTALL_DIR, PRACTICE_MANAGER_EXENAME);
                }
            }

            #endregion Accountant Plus Installation

            #region Payroll installation

            public static string OLD_STYLE_WINDOWS_DIR { get; set; }

            public static string OLD_STYLE_VIRTUAL_WINDOWS_DIR { get; set; }

            /// <summary>
            /// There are two candidate locations for the same ini file: the real Windows folder and
            /// its per-user VirtualStore copy.
            /// </summary>
            public static string OLD_STYLE_LANVIRIA_PAYROLL_INI_FILEPATH
            {
                get
                {
                    return System.IO.Path.Combine(OLD_STYLE_WINDOWS_DIR, @"Lanviria Payroll.ini");
                }
            }

            public static string OLD_STYLE_LANVIRIA_PAYROLL_VIRTUAL_INI_FILEPATH
            {
                get
                {
                    return System.IO.Path.Combine(OLD_STYLE_VIRTUAL_WINDOWS_DIR, @"Lanviria Payroll.ini");
                }
            }

            #endregion Payroll installation

            #region Registry

            public static string OLD_STYLE_REG_CU_ROOT { get; set; }

            #region REG CU

            /// <summary>
            /// Each read creates a new item on HKCU. Path.Combine joins with a backslash, giving
            /// Software\VB and VBA Program Settings\Tax 2018\paths under the default root.
            /// </summary>
            public static IRegPathItem OLD_STYLE_REG_CU_TAX2018_PATHS
            {
                get
                {
                    return Brarozo.Lanviria.Common.Reg.RegPathItem.CreateRegPathItem(Framework.LocalRegEx.HKCU, System.IO.Path.Combine(OLD_STYLE_REG_CU_ROOT, @"Tax 2018\paths"));
                }
            }

            public static IRegPathItem OLD_STYLE_REG_CU_CM_PLUS_CONTROLS
            {
                get
                {
                    return Brarozo.Lanviria.Common.Reg.RegPathItem.CreateRegPathItem(Framework.LocalRegEx.HKCU, System.IO.Path.Combine(OLD_STYLE_REG_CU_ROOT, @"CM+\Controls"));
                }
            }

            public static IRegPathItem OLD_STYLE_REG_CU_PAYROLL_CONTROLS
            {
                get
                {
                    return Brarozo.Lanviria.Common.Reg.RegPathItem.CreateRegPathItem(Framework.LocalRegEx.HKCU, System.IO.Path.Combine(OLD_STYLE_REG_CU_ROOT, @"Payroll\Controls"));
                }
            }

            /// <summary>
            /// AppendPath adds one more segment, giving ...\Tax 2018\paths\taxdata. The segment
            /// goes through string.Format, so it must not contain unescaped braces.
            /// </summary>
            public static IRegPathItem OLD_STYLE_REG_DATAPATH_1
            {
                get
                {
                    return OLD_STYLE_REG_CU_TAX2018_PATHS.AppendPath("taxdata");
                }
            }

            public static IRegPathItem OLD_STYLE_REG_DATAPATH_2
            {
                get
                {
                    return OLD_STYLE_REG_CU_CM_PLUS_CONTROLS.AppendPath("DataPath");
                }
            }

            public static IRegPathItem OLD_STYLE_REG_EXEPATH_1
            {
                get
                {
                    return OLD_STYLE_REG_CU_TAX2018_PATHS.AppendPath("Exe");
                }
            }

            public static IRegPathItem OLD_STYLE_REG_EXEPATH_2
            {
                get
                {
                    return OLD_STYLE_REG_CU_CM_PLUS_CONTROLS.AppendPath("exePath");
                }
            }

            #endregion REG CU

            #region Build number

            public static IRegPathItem COMPONENT_BUILDNUMBER_ACC
            {
                get
                {
                    return OLD_STYLE_REG_CU_CM_PLUS_CONTROLS.AppendPath("BuildNumber");
                }
            }

            public static IRegPathItem COMPONENT_BUILDNUMBER_PAY
            {
                get
                {
                    return OLD_STYLE_REG_CU_PAYROLL_CONTROLS.AppendPath("BuildNumber");
                }
            }

            /// <summary>
            /// Compac reads the same BuildNumber entry as the accountant suite, under CM+\Controls.
            /// </summary>
            public static IRegPathItem COMPONENT_BUILDNUMBER_COMPAC
            {
                get
                {
                    return COMPONENT_BUILDNUMBER_ACC;
                }
            }

            #endregion Build number

            #endregion Registry
        }

        /// <summary>
        /// Picks the registry item from the current sub-type's flags, tested in the order
        /// accountant suite, payroll, Compac, and returns the stored string. A missing value, or a
        /// sub-type with no flag set, gives an empty string. This throws if PRODUCT_KEY is unset or
        /// unknown.
        /// </summary>
        public static string GetCurrentComponentBuildNumber()
        {
            ILanviriaInstallerSubType sp = DefaultSettings.GetDefaultSettings();

            string buildNumber = string.Empty;

            if (sp.IsAccountantSuite)
            {
                buildNumber = RegPathExtensions.GetRegistryValueString(OldStyleInstallation.COMPONENT_BUILDNUMBER_ACC, "");
            }
            else if (sp.IsPayroll)
            {
                buildNumber = RegPathExtensions.GetRegistryValueString(OldStyleInstallation.COMPONENT_BUILDNUMBER_PAY, "");
            }
            else if (sp.IsCompac)
            {
                buildNumber = RegPathExtensions.GetRegistryValueString(OldStyleInstallation.COMPONENT_BUILDNUMBER_COMPAC, "");
            }

            return buildNumber;
        }

        #region Reg

        public static class Reg
        {
            public static class Installer
            {
                #region Keys

                /// <summary>
                /// These are format strings: {0} takes a product name, so Payroll gives
                /// &lt;root&gt;\Payroll\Properties for the second one. These literals do not follow
                /// PRODUCT_REG_ROOT if it is changed.
                /// </summary>
                public const string REG_ROOT_INSTALL_DIRS_KEY = @"Software\BRAROZO Lanviria\{0}";

                public const string INSTALLER_PROPERTY_KEYS = @"Software\BRAROZO Lanviria\{0}\Properties";

                #endregion Keys

                #region Values

                public const string INSTALLATION_PATH = "Installation Path";

                public const string DATA_PATH = "Data Directory";

                public const string INSTALLATION_VERSION = "Version";

                #endregion Values

                /// <summary>
                /// Key names that match segments such as CM+ and Payroll used under
                /// OLD_STYLE_REG_CU_ROOT. Entries with {0} need string.Format before use, so Tax
                /// {0} with 2018 gives Tax 2018.
                /// </summary>
                public static string[] HKCU_KEYS = new string[]
                {
                    @"CM+",
                    @"AP 2010",
                    @"COSEC",
                    @"CH FILER",
                    @"Payroll",
                    @"Tax {0}",
                    @"P11D {0}",
                    @"Trusts {0}",
                    @"CT",
                };
            }
        }

        #endregion Reg

        #region IniFiles

        public static class IniFiles
        {
            public static class PayrollIni
            {
                /// <summary>
                /// This is the same file name that OldStyleInstallation joins with the Windows
                /// folders.
                /// </summary>
                public const string PAYROLL_INI_FILENAME = @"Lanviria Payroll.ini";

                public const string PAYROLL_INI_SECTION_CONTROLS = @"Controls";

                public const string PAYROLL_INI_ENTRY_EXEPATH = @"ExePath";

                public const string PAYROLL_INI_ENTRY_DATAPATH = @"DataPath";
            }

            /// <summary>
            /// Relative path with no drive or root, so the caller supplies the base folder.
            /// </summary>
            public const string INI_ARCHIVE_DIR = @"Logs\IniBackup";
        }

        #endregion IniFiles

        #region BrarozoVersionFile

        /// <summary>
        /// File names only; no folder is attached here.
        /// </summary>
        public static class BrarozoVersionFile
        {
            public const string VERSION_FILE_ACCOUNTANT_SUITE = @"Brarozo.Lanviria.Accountant.Version.dll";

            public const string VERSION_FILE_PAYROLL = @"Brarozo.Lanviria.Payroll.Version.dll";

            public const string VERSION_FILE_COMPAC = @"Brarozo.Lanviria.Compac.Version.dll";
        }

        #endregion BrarozoVersionFile
    }
}
