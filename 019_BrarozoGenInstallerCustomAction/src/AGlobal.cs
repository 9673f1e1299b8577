using System;

namespace Brarozo.GenInstaller.CustomAction
{
    /// <summary>
    /// Static holder for registry key names, MSI property names, install modes and steps, abort
    /// dialog codes, disk-space limits and folder paths shared by the custom actions.
    /// </summary>
    public static class AGlobal
    {
        /// <summary>
        /// Runs once, before the first member of AGlobal is touched, so the three bitness flags are
        /// fixed for the life of the process unless a caller overwrites them through their public
        /// setters.
        /// </summary>
        static AGlobal()
        {
            Is64BitOS = Environment.Is64BitOperatingSystem;
            Is32BitProcess = !Environment.Is64BitProcess;
            // WOW64 redirection applies only to a 32-bit process on a 64-bit OS. On a 32-bit OS
            // both Is64BitOS and UseWow64 are false. A 64-bit process on a 64-bit OS has
            // Is32BitProcess false, so UseWow64 is also false.
            UseWow64 = Is64BitOS && Is32BitProcess;
        }

        /// <summary>
        /// Indicator to whether Brarozo is running under a 64-Bit Operating System.
        /// </summary>
        /// <remarks>
        /// The Brarozo setup application is a 32-bit application. But like all Win32
        /// applications it can operate under a 64-bit operating system if Wow64
        /// redirection holds/sets true.
        /// 
        /// <para>NOTE: The value is set in the static constructor from
        /// 'System.Environment.Is64BitOperatingSystem'.</para>
        /// 
        /// <para>Ref:</para>
        /// <para>http://www.pinvoke.net/default.aspx/kernel32/GetNativeSystemInfo.html </para>
        /// <para>http://mail.mono-project.com/archives/2011-January/015579.html </para>
        /// <para>http://www.codeproject.com/KB/dotnet/DetectEnvironment.aspx </para>
        /// </remarks>
        public static bool Is64BitOS { get; set; }

        /// <summary>
        /// If TRUE the WIN32 installer process (this installer) is to REDIRECT its
        /// WIN32 calls to use specialist 64-bit registry keys ONLY if the Operating
        /// System is a 64-bit OS.
        /// </summary>
        /// <remarks>
        /// See comments in '<see cref="Is64BitOS" />' for more technical information
        /// regarding why we need to redirect from '[HKLM]\Software' to
        /// '[HKLM]\Software\WoW6432Node'.
        /// </remarks>
        public static bool Is32BitProcess { get; set; }

        /// <summary>
        /// If TRUE then same as '<see cref="Is64BitOS"/> and '<see cref="Is32BitProcess"/>'.
        /// </summary>
        /// <remarks>
        /// Set in the static constructor. See comments in '<see cref="Is64BitOS" />' for more
        /// technical information.
        /// </remarks>
        public static bool UseWow64 { get; set; }

        #region Testing combinations
        /// <summary>
        /// Text values used when reporting test outcomes and yes/no flags. ToYesOrNoString returns
        /// YES_STRING or NO_STRING, so changing them changes what is written for every boolean
        /// converted that way.
        /// </summary>
        public const string OK_STRING = "OK";
        public const string YES_STRING = "Yes";
        public const string NO_STRING = "No";
        public const string NOT_TESTED_STRING = "Not Tested";

        /// <summary>
        /// Compile-time constant. Code that branches on it has one side that can never run until
        /// the value is changed and rebuilt.
        /// </summary>
        public const Boolean CAN_IGNORE = false;

        public const Boolean IS_PRE_INSTALL = true;

        /// <summary>
        /// Stands in for the customer reference when none was supplied, so downstream code can tell
        /// "absent" apart from an empty value.
        /// </summary>
        public const string HAVE_NO_CUSTREF = "NO_CUSTREF";

        /// <summary>
        /// The default flavour mode.
        /// </summary>
        /// <remarks>
        /// Bear in mind that whenever we change the default, we have to make sure that the default exists.
        /// </remarks>
        public static readonly string DEFAULT_FLAVOUR = "I";

        /// <summary>
        /// Composite format string meant for string.Format with a DateTime as argument 0. For
        /// example, 2 March 2024 at 14:05:09.123 gives "2024-03-02 14:05:09.123". HH is a 24-hour
        /// clock and fff is milliseconds.
        /// </summary>
        public const String TIMESTAMP_FMT = "{0:yyyy-MM-dd HH:mm:ss.fff}";

        // Message if SQL Server is not available.
        public const string SQLSVR_UNDEFINED = "SQLSVR_UNDEFINED";

        // Message if installing directly to a shared Access directory.
        public const string SQLSVR_NA = "NO_SQLSVR";
        #endregion

        /// <summary>
        /// Registry value and subkey names relative to REGKEY_INSTALLER. A backslash inside a name
        /// marks a subkey, so "Z_Active\\Install Committed" is the value "Install Committed" under
        /// the subkey Z_Active.
        /// </summary>
        public static class Reg
        {
            /// <summary>
            /// The trailing backslash lets a value name be appended directly. Z_ACTIVE_ROOT + "X"
            /// gives "Z_Active\\X".
            /// </summary>
            public const string Z_ACTIVE_ROOT = "Z_Active\\";
            public const string Z_ACTIVE_FLAGS = "Z_Active\\Installer Flags\\";
            public const string PC_ROOT = "PC\\";

            /// <summary>
            /// Starts as an empty string, not null, so concatenating onto it before it is assigned
            /// does not produce null.
            /// </summary>
            static Reg()
            {
                REGKEY_INSTALLER = string.Empty;
            }

            #region Flavour settings

            /// <summary> e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer</summary>
            public static string REGKEY_INSTALLER { get; set; }

            #endregion Flavour settings

            #region Active settings

            /// <summary>
            /// Names under the Z_Active subkey. Each one carries the "Z_Active\\" prefix literally,
            /// so if Z_ACTIVE_ROOT is renamed, every constant here has to be edited to match.
            /// </summary>
            public static class Active
            {
                public const string Z_INSTALL_IS_SILENT_INSTALL = "Z_Active\\Is Silent Install";

                /// <summary>
                /// Set to "Yes" when we commit to do the install.
                /// </summary>
                public const string Z_INSTALL_COMMITTED = "Z_Active\\Install Committed";

                #region Build info

                /// <summary>
                /// Build and version details for the current install attempt, each stored under
                /// Z_Active.
                /// </summary>
                public static class Build
                {
                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Install Start Time</summary>
                    public const string Z_INSTALL_START_TIME = "Z_Active\\Install Start Time";

                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Version</summary>
                    public const string Z_INSTALLER_VERSION = "Z_Active\\Installer Version";

                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Major Version</summary>
                    public const string Z_INSTALLER_MAJOR_VERSION = "Z_Active\\Installer Major Version";

                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Release</summary>
                    public const string Z_INSTALLER_RELEASE_TEXT_LABEL = "Z_Active\\Installer Release";

                    public const string Z_INTERNAL_BUILD_NUMBER = "Z_Active\\Internal Build Number";
                    public const string Z_INSTALLER_FLAVOUR = "Z_Active\\Installer Flavour";

                    public const string Z_INSTALL_ATTEMPT_GUID = "Z_Active\\Install Attempt GUID";

                    public const string Z_CURRENT_TAX_YEAR = "Z_Active\\Current Tax Year";

                    public const string Z_INSTALLER_PRODUCT_NAME = "Z_Active\\ProductName";

                    public const string Z_INSTALLER_MISC_DATA_PAIRS = "Z_Active\\Misc Data Pairs";

                    public const string Z_INSTALLER_SETUP_EXE_DIR = "Z_Active\\Setup Exe Dir";
                }

                #endregion Version stuff

                #region Customer stuff

                public static class Customer
                {
                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Company Name</summary>
                    public const string Z_COMPANY_NAME = "Z_Active\\Company Name";

                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Company Reference</summary>
                    public const string Z_CUSTOMER_REFERENCE = "Z_Active\\Company Reference";
                }

                #endregion Customer stuff

                /// <summary>
                /// User cancel flags, and post reset
                /// </summary>
                public static class Flags
                {
                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Flag: Has User Cancelled</summary>
                    public const string HAS_USER_CANCELLED = "Z_Active\\Flag: Has User Cancelled";

                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Flag: Post Reset</summary>
                    public const string FLAG_POST_RESET = "Z_Active\\Flag: Post Reset";

                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Flag: Is Installer Aborted</summary>
                    public const string FLAG_IS_INSTALLER_ABORTED = "Z_Active\\Flag: Is Installer Aborted";
                }

                /// <summary>
                /// These names carry no "Z_Active\\" prefix, so they sit directly under
                /// REGKEY_INSTALLER. The exception is InstallerFlags, whose names include
                /// "Z_Active\\Installer Flags\\".
                /// </summary>
                public static class Installer
                {
                    public const string INSTALLATION_PATH = "Installation Path";
                    public const string SUPPORT_DIRECTORY = "Support Directory";
                    public const string DATA_DIRECTORY = "Data Directory";

                    public const string CAN_RUN_FROM_INST_DIR = "Run from Install Dir";

                    public const string INSTALLED_VERSION = "Installed Version";
                    public const string INSTALLATION_MODE = "Installation Mode";

                    public const string INSTALLATION_STATUS = "Installation Status";
                    public const string INSTALLATION_ATTEMPT = "Installation Attempt";

                    public const string INSTALLATION_SETUP_TYPE = "Installation Setup Type";

                    public const string USER_CANCEL_REQUEST_LABEL = "User Cancel Request Detected";

                    public const string CONFIG_LOAD_STATE = "Config Load State";

                    public const string VERSIONMSI = "Version Msi";

                    /// <summary>
                    /// Every name here starts with Z_ACTIVE_FLAGS, which is "Z_Active\\Installer
                    /// Flags\\".
                    /// </summary>
                    public static class InstallerFlags
                    {
                        // Note: If I add 2 here then I must update the 'CommonCookedSettings'
                        // methods which sets the properties for the below. 'SetProperties'
                        // method. .

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Major Upgrade</summary>
                        public const string IS_MAJOR_UPGRADE = "Z_Active\\Installer Flags\\Flag: Is Major Upgrade";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Major Upgrade2</summary>
                        public const string IS_MAJOR_UPGRADE2 = "Z_Active\\Installer Flags\\Flag: Is Major Upgrade2";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Installed</summary>
                        public const string IS_INSTALLED = "Z_Active\\Installer Flags\\Flag: Is Installed";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Patch</summary>
                        public const string IS_PATCH = "Z_Active\\Installer Flags\\Flag: Is Patch";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Resume</summary>
                        public const string IS_RESUME = "Z_Active\\Installer Flags\\Flag: Is Resume";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is PreSelected</summary>
                        public const string IS_PRESELECTED = "Z_Active\\Installer Flags\\Flag: Is PreSelected";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is ReInstallMode</summary>
                        public const string IS_REINSTALL_MODE = "Z_Active\\Installer Flags\\Flag: Is ReInstallMode";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is ReInstall</summary>
                        public const string IS_REINSTALL = "Z_Active\\Installer Flags\\Flag: Is ReInstall";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Repair</summary>
                        public const string IS_REPAIR = "Z_Active\\Installer Flags\\Flag: Is Repair";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Repair Or Remove</summary>
                        public const string IS_REPAIR_OR_REMOVE = "Z_Active\\Installer Flags\\Flag: Is Repair Or Remove";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Remove</summary>
                        public const string IS_REMOVE = "Z_Active\\Installer Flags\\Flag: Is Remove";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Remove All</summary>
                        public const string IS_REMOVE_ALL = "Z_Active\\Installer Flags\\Flag: Is Remove All";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Is Maintenance</summary>
                        public const string IS_MAINTENANCE = "Z_Active\\Installer Flags\\Flag: Is Maintenance";

                        /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer Flags\Flag: Maintenance Type</summary>
                        public const string MAINTENANCE_TYPE = "Z_Active\\Installer Flags\\Flag: Maintenance Type";
                    }

                    /// <summary>
                    /// Backup flags with no prefix, so they are read from and written to the
                    /// installer root key itself.
                    /// </summary>
                    public static class PTPBackup
                    {
                        /// <summary>
                        /// Backup has been taken of non SQL tables and files.
                        /// </summary>
                        public const string FLAG_HAS_PTP_NON_SQL_DATA_BACKED_UP = "Flag: Has Taken Access Backup";

                        /// <summary>
                        /// Backup has been taken of all SQL tables and files.
                        /// </summary>
                        public const string FLAG_HAS_PTP_SQL_DATA_BACKED_UP = "Flag: Has Taken SQL Backup";
                    }

                    public static class Shortcut
                    {
                        /// <summary>e.g. Shortcut Status</summary>
                        public const string SHORTCUT_STATUS = "Shortcut Status";
                    }
                }

                /// <summary>
                /// Every name here starts with Z_ACTIVE_LOGS, which is "Z_Active\\Logs\\".
                /// </summary>
                public static class Logs
                {
                    public const string Z_ACTIVE_LOGS = "Z_Active\\Logs\\";

                    /// <summary>This log and trace file stuff is here for some reason...</summary>
                    public const string USERLOG_FILE = "Z_Active\\Logs\\Installer User Log File";

                    /// <summary>This log and trace file stuff is here for some reason...</summary>
                    public const string TRACE_FILE = "Z_Active\\Logs\\Installer Trace File";

                    /// <summary>This log and trace file stuff is here for some reason...</summary>
                    public const string STATUS_FILE = "Z_Active\\Logs\\Installer Status File";
                }

                public static class Test
                {
                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer TEST_SWITCH</summary>
                    public const string Z_INSTALLER_TEST_SWITCH = "Z_Active\\Installer TEST_SWITCH";

                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer TEST_ACTION</summary>
                    public const string Z_INSTALLER_TEST_ACTION = "Z_Active\\Installer TEST_ACTION";

                    /// <summary>e.g. [HKLM closed]\Software\(Wow6432Node)\Brarozo\Installer\Z_Active\Installer TEST_EXTRA</summary>
                    public const string Z_INSTALLER_TEST_EXTRA = "Z_Active\\Installer TEST_EXTRA";
                }

                public static class XmlConfig
                {
                    public const string CONFIG_XML_FILE = "Z_Active\\Config File";
                    public const string CONFIG_XML_DATA = "Z_Active\\Config Data";
                    public const string CONFIG_XML_HAS_TESTS = "Z_Active\\Has PIHC Tests Report";
                }
            }

            #endregion Active settings

            #region BRAROZO FLAVOUR

            /// <summary>
            /// Flavour value names with no Z_Active prefix. They share the "BrarozoFlavour: " text
            /// prefix, and BRAROZO_FLAVOUR holds that same text without the colon.
            /// </summary>
            public static class Flavour
            {
                public const string BRAROZO_FLAVOUR = "BrarozoFlavour";

                public const string BRAROZO_FLAVOUR_PRODUCT_NAME = "BrarozoFlavour: ProductName";

                public const string BRAROZO_FLAVOUR_PRODUCT_BRAROZO = "BrarozoFlavour: ProductBRAROZO";

                public const string BRAROZO_FLAVOUR_BRAROZO_NAME = "BrarozoFlavour: BRAROZOName";

                public const string BRAROZO_FLAVOUR_BRAROZO_COMPANY = "BrarozoFlavour: BrarozoCompany";

                public const string BRAROZO_FLAVOUR_BRAROZO_SUPPORT = "BrarozoFlavour: BrarozoSupport";

                public const string BRAROZO_FLAVOUR_BRAROZO_SHORTCUT = "BrarozoFlavour: BrarozoShortcut";
            }

            #endregion BRAROZO FLAVOUR

            /// <summary>
            /// The PC_ names include PC_ROOT ("PC\\") and so land in the PC subkey. COMPANY_NAME,
            /// CUSTOMER_REFERENCE and RUN_FROM_INST_DIR have no prefix and sit at the root. Note
            /// that RUN_FROM_INST_DIR's text differs from Installer.CAN_RUN_FROM_INST_DIR.
            /// </summary>
            public static class PC
            {
                public const string COMPANY_NAME = "Company Name";

                public const string CUSTOMER_REFERENCE = "Customer Reference";

                public const string PC_COMPUTER_NAME = "PC\\Computer Name";

                public const string PC_IP_ADDRESS = "PC\\IP Address";

                public const string PC_OPERATING_SYSTEM_NUMBER = "PC\\OS Number";

                public const string PC_OPERATING_SYSTEM_NAME = "PC\\OS Name";

                public const string PC_USER_NAME = "PC\\User Name";

                public const string PC_DOMAIN_NAME = "PC\\Domain Name";

                public const string RUN_FROM_INST_DIR = "Run from Inst Dir";
            }

            #region STATE OF INSTALLED SCRIPT STUFF

            /// <summary>
            /// Values recording the outcome of an install attempt. The RESULT_ strings are
            /// composite formats that take three arguments: category, description and first dialog.
            /// </summary>
            public static class PhoneHome
            {
            #pragma warning disable 649
                /// <summary>
                /// Category labels that fill argument {0} of the PHONE_HOME_RESULT_ formats.
                /// </summary>
                public static class Categories
                {
                    public const string CAT_INSTALLATION_ATTEMPT = "Installation Attempt";

                    public const string CAT_ENVIRONMENT = "Environment";

                    public const string CAT_CONFIG_FILE = "Configuration File";

                    public const string CAT_TRACE_LOG_FILE = "Trace Log";
                }
            #pragma warning restore 649

                /// <summary>
                /// Installation attemp category and why it failed.
                /// </summary>
                public const string PHONE_HOME_CATEGORY = "Z_Active\\PHONE HOME CATEGORY";

                /// <summary>
                /// Installation attemp details which can be long.
                /// </summary>
                public const string PHONE_HOME_CONTENTS = "Z_Active\\PHONE HOME CONTENTS";

                /// <summary>
                /// Installation success.
                /// </summary>
                public const string PHONE_HOME_RESULT_SUCCESS = "Success:";

                /// <summary>
                /// Installation cancelled by user safely {0}=string category | {1}=string Description | {2}=FirstDialog
                /// </summary>
                public const string PHONE_HOME_RESULT_CANCEL = "Cancel: {0} | {1} | {2}";

                /// <summary>
                /// Installation failed and so did rollback {0}=string category | {1}=string Description | {2}=FirstDialog
                /// </summary>
                public const string PHONE_HOME_RESULT_FAILED = "Failure: {0} | {1} | {2}";

                /// <summary>
                /// Installation not sucessful and installer reverted causing possible system resource lock {0}=string category | {1}=string Description | {2}=FirstDialog
                /// </summary>
                public const string PHONE_HOME_RESULT_NON_UI_ABORT = "Non_UI_Abort: {0} | {1} | {2}";
            }

            #endregion STATE OF INSTALLED SCRIPT STUFF
        }

        /// <summary>
        /// 'Sess' for Msi.Session stuff.
        /// </summary>
        public static class Sess
        {
            /// <summary>
            /// Redefine because we can not override a read only parameter in the Microsoft.Deployment.WindowsInstaller.Session object.
            /// </summary>
            public const string VERSIONMSI = "VersionMsi";

            /// <summary>
            /// Installer custom action routine level variables to "dump"/output to trace log.
            /// Used in class 'AbstractTraceLogProperties' only.
            /// </summary>
            public static readonly string[] DUMP_FULL_LINE =
            {
                Version.INSTALLER_RELEASE_VERSION
                , Version.MAJOR_VERSION
                , Version.INSTALLER_RELEASE_TEXT_LABEL
                , Active.Installer.INSTALLDIR
                , Active.Installer.SUPPORTDIR
                , Active.Installer.SETUPEXEDIR
                , XmlConfig.CONFIG_XML_FILE
                , Flavour.PRODUCT_NAME
                , VERSIONMSI
                , Active.INSTALL_ATTEMPT_GUID
                , Version.MISC_DATA_PAIRS
                , Active.Logs.TRACE_LOG_FILE
                , Active.Logs.STATUS_LOG_FILE
                , Active.Logs.USER_LOG_FILE
            };

            /// <summary>
            /// Installer custom action routine level variables to "dump"/output to trace log.
            /// Used in class 'AbstractTraceLogProperties' only.
            /// </summary>
            public static readonly string[] DUMP_FULL_LINE2 =
            {
                Test.TEST_SWITCH,
                Test.TEST_ACTION,
                Test.TEST_EXTRA
            };

            /// <summary>
            /// Property names of general interest, gathered in one list. Because the initializer
            /// reads const fields of nested classes, the order in which the static fields are
            /// initialized does not affect it.
            /// </summary>
            public static readonly string[] COMMON_VARIABLES =
            {
                Version.INSTALLER_RELEASE_VERSION
                , Version.MAJOR_VERSION
                , Version.INSTALLER_RELEASE_TEXT_LABEL
                , Version.INTERNAL_BUILD_NUMBER_TEXT
                , Version.MIN_SUPPORTED_VERSION
                , Version.IRISVERSIONEQUAL
                , Version.PRODUCT_CODE
                , Version.CURRENT_TAX_YEAR
                , VERSIONMSI
                , Active.DialogNav.CURRENT_DIALOG
                , Active.DialogNav.PREV_DIALOG
                , Active.DialogNav.NEXT_DIALOG
                , Active.DialogNav.DIALOG_STACK
                , Active.DialogNav.IS_SILENT_INSTALL
                , Test.TEST_SWITCH
                , Test.TEST_ACTION
                , Test.TEST_EXTRA
                , Active.Installer.INSTALLMODE
                , Active.Installer.INSTALLPROCESS
                , Active.Installer.INSTALLED
                , Active.Installer.FLAGMAJORUPGRADE
                , Active.Installer.IS_MAJOR_UPGRADE
                , Active.Installer.PATCH
                , Active.Installer.REMOVE
                , Active.Installer.RESUME
                , Active.Installer.REINSTALL
                , Active.Installer.REINSTALLMODE
                , Active.Installer.PRESELECTED
                , Active.Installer.ISMAINTENANCE

                , Active.Installer.TARGETDIR
                , Active.Installer.ISINSTALLSTATUS
                , Active.Installer.ISINSTALLVALID
                , Active.Installer.PATHSTATUS
                , Active.PC.VERSIONNT
                , Active.PC.WINDOWSBUILD
                , Active.PC.SERVICEPACKLEVEL
            };
            #region Active variables not requiring MSI treatment

            /// <summary>
            /// MSI session property names for values the custom actions set themselves.
            /// All-uppercase names such as these are public properties in Windows Installer, which
            /// is what lets them be passed on to the execute sequence.
            /// </summary>
            public static class Active
            {
                public const string INSTALL_START_TIME = "INSTALL_START_TIME";

                public const string INSTALL_ATTEMPT_GUID = "INSTALL_ATTEMPT_GUID";

                public const string CURRENT_REG_ROOT = "CURRENT_REG_ROOT";

                #region Customer stuff

                public static class Customer
                {
                    public const string COMPANYNAME = "COMPANYNAME";
                    public const string COMPANYREFERENCE = "COMPANYREFERENCE";
                    public const string IS_VALID_COMPANYREF = "IS_VALID_COMPANYREF";
                }

                #endregion Customer stuff

                /// <summary>
                /// The property name is "ALLOWCANCEL", not the name of this constant.
                /// </summary>
                public const string CAN_ALLOW_CANCEL = "ALLOWCANCEL";

                #region DialogNav

                public static class DialogNav
                {
                    public const string CURRENT_DIALOG = "CURRENT_DIALOG";
                    public const string PREV_DIALOG = "PREV_DIALOG";
                    public const string NEXT_DIALOG = "NEXT_DIALOG";
                    public const string DIALOG_STACK = "DIALOG_STACK";
                    public const string IS_SILENT_INSTALL = "IS_SILENT_INSTALL";
                }

                #endregion DialogNav

                #region Drive space

                /// <summary>
                /// Property names that hold the free-space check result and its byte thresholds.
                /// The thresholds come from Units.
                /// </summary>
                public static class DriveSpace
                {
                    public const string FREESPACE_IS_OK = "FREESPACE_IS_OK";
                    public const string FREESPACE_MINSPACE_IN_BYTES = "FREESPACE_MINSPACE_IN_BYTES";
                    public const string FREESPACE_RECOMMENED_SPACE_IN_BYTES = "FREESPACE_RECOMMENED_SPACE_IN_BYTES";
                }

                #endregion Drive space

                #region Installer vars

                /// <summary>
                /// Some of these copy standard Windows Installer property names, including
                /// mixed-case ones such as "Installed", "Preselected" and "_IsMaintenance".
                /// Property names are case-sensitive, so the exact spelling matters.
                /// </summary>
                public static class Installer
                {
                    public const string INSTALLDIR = "INSTALLDIR";
                    public const string DATABASEDIR = "DATABASEDIR";
                    public const string SUPPORTDIR = "SUPPORTDIR";
                    public const string SETUPEXEDIR = "SETUPEXEDIR";

                    // Note: If I add 2 here then I must update the
                    // 'CommonCookedSettings.SetProperties' which sets the properties for the below.
                    // In CFR/MFR this has the same meaning as IS_MAJOR_UPGRADE.
                    public const string FLAGMAJORUPGRADE = "FLAGMAJORUPGRADE";

                    // Were values public const string defined in MSI but have been here copied here.
                    public const string PATCH = "PATCH";

                    public const string REMOVE = "REMOVE";
                    public const string RESUME = "RESUME";

                    public const string REINSTALL = "REINSTALL";
                    public const string REINSTALLMODE = "REINSTALLMODE";

                    public const string INSTALLED = "Installed";
                    public const string PRESELECTED = "Preselected";
                    public const string ISMAINTENANCE = "_IsMaintenance";

                    public const string TARGETDIR = "TARGETDIR";

                    // Is used in NET4.
                    public const string INSTALLMODE = "INSTALLMODE";

                    public const string INSTALLPROCESS = "INSTALLPROCESS";

                    // Is used in NET4.
                    public const string IS_MAJOR_UPGRADE = "IS_MAJOR_UPGRADE";

                    public const string ISINSTALLSTATUS = "ISINSTALLSTATUS";
                    public const string ISINSTALLVALID = "ISINSTALLVALID";
                    public const string PATHSTATUS = "PATHSTATUS";

                    #region Valid Path strings

                    /// <summary>
                    /// Expected values of the PATHSTATUS property. Any comparison against them has
                    /// to match this lower-case spelling.
                    /// </summary>
                    public const string PATH_STATUS_VALID_STRING = "valid";
                    public const string PATH_STATUS_INVALID_STRING = "invalid";

                    #endregion Valid Path strings
                }

                #endregion Installer vars

                #region Log files

                /// <summary>
                /// Session property names holding log file paths, as distinct from the registry
                /// names in Reg.Active.Logs.
                /// </summary>
                public static class Logs
                {
                    // Logs calculated here, publically needed by CA(s).
                    public const string USER_LOG_FILE = "USER_LOG_FILE";

                    // Logs calculated here, publically needed by CA(s).
                    public const string TRACE_LOG_FILE = "TRACE_LOG_FILE";

                    // Logs calculated here, publically needed by CA(s).
                    public const string STATUS_LOG_FILE = "STATUS_LOG_FILE";

                    // Has also copied the diverted log here, so a trace log death can still render an anlysable *.log file.
                    public const string DIVERTED_TRACE_LOG_FILE_FULL_PATH = "DIVERTED_TRACE_LOG_FILE_FULL_PATH";
                }

                #endregion Log files

                #region PC specific data

                public static class PC
                {
                    public const string VERSIONNT = "VERSIONNT";
                    public const string WINDOWSBUILD = "WINDOWSBUILD";
                    public const string SERVICEPACKLEVEL = "SERVICEPACKLEVEL";
                }

                #endregion PC specific data

                #region Custom Action [CreateActiveSettings]

                /// <summary>
                /// Identical text to Sess.XmlConfig's CONFIG_XML_FILE and HAS_TESTS_REPORT, so both
                /// names refer to the same session property.
                /// </summary>
                public static class XmlConfig
                {
                    /// <summary>the current config file</summary>
                    public const string CONFIG_XML_FILE = "CONFIG_XML_FILE";

                    /// <summary>bool: did the config have tests.</summary>
                    public const string HAS_TESTS_REPORT = "HAS_TESTS_REPORT";
                }

                #endregion Custom Action [CreateActiveSettings]
            }

            #endregion Active variables not requiring MSI treatment

            #region Flavour settings

            /// <summary>
            /// Session property names for the flavour. PRODUCT_NAME is the standard Windows
            /// Installer "ProductName" property, and the ARP names are the standard Add/Remove
            /// Programs properties.
            /// </summary>
            public static class Flavour
            {
                /// <summary>e.g. BrarozoFlavour - contains all the shavour product descriptions and labels.</summary>
                public const string BRAROZO_FLAVOUR = "BrarozoFlavour";

                public const string IRISSHORTCUT = "BrarozoShortcut";
                public const string IS_SQLSERVER_DATABASE = "IS_SQLSERVER_DATABASE";
                public const string IS_SQLSERVER_SERVER = "IS_SQLSERVER_SERVER";
                public const string ARPCOMMENTS = "ARPCOMMENTS";
                public const string ARPHELPLINK = "ARPHELPLINK";
                public const string ARPURLINFOABOUT = "ARPURLINFOABOUT";
                public const string ARPURLUPDATEINFO = "ARPURLUPDATEINFO";
                public const string SUPPORT_HELP_PATH = "SUPPORT_HELP_PATH";

                public const string PRODUCT_NAME = "ProductName";
            }

            #endregion Flavour settings

            #region Test stuff

            public static class Test
            {
                public const string TEST_SWITCH = "TEST_SWITCH";
                public const string TEST_ACTION = "TEST_ACTION";
                public const string TEST_EXTRA = "TEST_EXTRA";
            }

            #endregion Test stuff

            #region Version settings

            /// <summary>
            /// Session property names for version data. PRODUCT_CODE is the standard "ProductCode"
            /// property.
            /// </summary>
            public static class Version
            {
                public const string INSTALLER_RELEASE_VERSION = "INSTALLER_RELEASE_VERSION";
                public const string MAJOR_VERSION = "MAJOR_VERSION";
                public const string INSTALLER_WORKSTATION_VERSION = "INSTALLER_WORKSTATION_VERSION";
                public const string INSTALLER_RELEASE_TEXT_LABEL = "INSTALLER_RELEASE_TEXT_LABEL";
                public const string MIN_SUPPORTED_VERSION = "MIN_SUPPORTED_VERSION";
                public const string IRISVERSIONEQUAL = "IRISVERSIONEQUAL";
                public const string PRODUCT_CODE = "ProductCode";
                public const string CURRENT_TAX_YEAR = "CURRENT_TAX_YEAR";
                public const string MISC_DATA_PAIRS = "MISC_DATA_PAIRS";
                public const string INTERNAL_BUILD_NUMBER_TEXT = "INTERNAL_BUILD_NUMBER_TEXT";
            }

            #endregion Version settings

            #region Custom Action [CreateActiveSettings]

            /// <summary>
            /// CONFIG_LOAD_ERROR exists only here, not in Active.XmlConfig.
            /// </summary>
            public static class XmlConfig
            {
                /// <summary>the current config file</summary>
                public const string CONFIG_XML_FILE = "CONFIG_XML_FILE";

                /// <summary>bool: did the config have tests.</summary>
                public const string HAS_TESTS_REPORT = "HAS_TESTS_REPORT";

                /// <summary>
                /// Dumping the load error from loading the config.
                /// </summary>
                public const string CONFIG_LOAD_ERROR = "CONFIG_LOAD_ERROR";
            }

            #endregion Custom Action [CreateActiveSettings]
        }

        #region Temp area for Reg info for Bespoke shared database creation.

        /// <summary>
        /// ALL OF THIS IS NOT USED BYU NET4 INSTALLER - BUT IS NEEDED BY OLD RETAIL INSTALLER FOR DATABASE CONVERT.
        /// </summary>
        public static class TempReg
        {
            /// <summary>
            /// These properties stay null until SetTempRoot is called, so nothing should read them
            /// before that.
            /// </summary>
            public static string REGKEY_TEMP_ROOT { get; set; }

            /// <summary>
            /// Each DEFAULT_ suffix begins with a backslash so it can be appended straight onto the
            /// temp root. These fields are mutable statics, not consts, and SetTempRoot picks up
            /// whatever value they hold at the time it is called.
            /// </summary>
            public static string DEFAULT_REGKEY_PATH_TO_CURRENT_ROOT = "\\CurrentRoot";

            public static string REGKEY_PATH_TO_CURRENT_ROOT { get; set; }

            public static string DEFAULT_REGKEY_LAST_TEMP_AREA = "\\LastTempArea";

            public static string REGKEY_LAST_TEMP_AREA { get; set; }

            public static string DEFAULT_REGKEY_TEMP_COPY_TRACE_FLAG = "\\Flag: Has copied trace file";

            public static string REGKEY_TEMP_COPY_TRACE_FLAG { get; set; }

            public static string DEFAULT_REGKEY_TEMP_LAST_START_TIME = "\\Last Start Time";

            public static string REGKEY_TEMP_LAST_START_TIME { get; set; }

            public static string DEFAULT_REGKEY_TEMP_STATUS_FILE_FORMAT = "\\Status File Format";

            public static string REGKEY_TEMP_STATUS_FILE_FORMAT { get; set; }

            public static string DEFAULT_REGKEY_TEMP_RELEASE_VERSION = "\\Release Version";

            public static string REGKEY_TEMP_RELEASE_VERSION { get; set; }

            public static string DEFAULT_REGKEY_TEMP_SQLSERVER = "\\Sql Server";

            public static string REGKEY_TEMP_SQLSERVER { get; set; }

            public static string DEFAULT_REGKEY_TEMP_PREV_VERSION = "\\Prev Version";

            public static string REGKEY_TEMP_PREV_VERSION { get; set; }

            public static string DEFAULT_REGKEY_TEMP_INSTALL_STEP = "\\Install Stage";

            public static string REGKEY_TEMP_INSTALL_STEP { get; set; }

            public static string DEFAULT_REGKEY_TEMP_USER_LOG_FILE = "\\User Log";

            public static string REGKEY_TEMP_USER_LOG_FILE { get; set; }

            public static string DEFAULT_REGKEY_TEMP_CONFIG_XML_FILE = "\\Xml Config File";

            public static string REGKEY_TEMP_CONFIG_XML_FILE { get; set; }

            /// <summary>
            /// REGKEY Flag: user cancellation more or less immediate - formerly was TEMP_USER_CANCEL_REQUESTED
            /// </summary>
            public static string DEFAULT_REGKEY_TEMP_HAS_USER_CANCELLED_FLAG = "\\Flag: Has User Cancelled";

            public static string REGKEY_TEMP_HAS_USER_CANCELLED_FLAG { get; set; }

            internal static string DEFAULT_REGKEY_TEMP_CAN_CONNECT_TO_PHONE_HOME_HQ = "\\Can connect to Phone Home HQ";

            public static string REGKEY_TEMP_CAN_CONNECT_TO_PHONE_HOME_HQ { get; set; }

            /// <summary>
            /// Stores the root and derives each key path as root + suffix. For example, a root of
            /// "Software\\X" gives REGKEY_TEMP_INSTALL_STEP = "Software\\X\\Install Stage". A null
            /// root concatenates as empty, which leaves only the suffix. A root that ends in a
            /// backslash produces a doubled separator.
            /// </summary>
            public static void SetTempRoot(string tempRoot)
            {
                REGKEY_TEMP_ROOT = tempRoot;
                REGKEY_PATH_TO_CURRENT_ROOT = tempRoot + DEFAULT_REGKEY_PATH_TO_CURRENT_ROOT;
                REGKEY_LAST_TEMP_AREA = tempRoot + DEFAULT_REGKEY_LAST_TEMP_AREA;
                REGKEY_TEMP_COPY_TRACE_FLAG = tempRoot + DEFAULT_REGKEY_TEMP_COPY_TRACE_FLAG;
                REGKEY_TEMP_LAST_START_TIME = tempRoot + DEFAULT_REGKEY_TEMP_LAST_START_TIME;
                REGKEY_TEMP_STATUS_FILE_FORMAT = tempRoot + DEFAULT_REGKEY_TEMP_STATUS_FILE_FORMAT;
                REGKEY_TEMP_RELEASE_VERSION = tempRoot + DEFAULT_REGKEY_TEMP_RELEASE_VERSION;
                REGKEY_TEMP_SQLSERVER = tempRoot + DEFAULT_REGKEY_TEMP_SQLSERVER;
                REGKEY_TEMP_PREV_VERSION = tempRoot + DEFAULT_REGKEY_TEMP_PREV_VERSION;
                REGKEY_TEMP_INSTALL_STEP = tempRoot + DEFAULT_REGKEY_TEMP_INSTALL_STEP;
                REGKEY_TEMP_USER_LOG_FILE = tempRoot + DEFAULT_REGKEY_TEMP_USER_LOG_FILE;
                REGKEY_TEMP_CONFIG_XML_FILE = tempRoot + DEFAULT_REGKEY_TEMP_CONFIG_XML_FILE;
                REGKEY_TEMP_HAS_USER_CANCELLED_FLAG = tempRoot + DEFAULT_REGKEY_TEMP_HAS_USER_CANCELLED_FLAG;
                REGKEY_TEMP_CAN_CONNECT_TO_PHONE_HOME_HQ = tempRoot + DEFAULT_REGKEY_TEMP_CAN_CONNECT_TO_PHONE_HOME_HQ;
            }
        }

        #endregion Temp area for Reg info for Bespoke shared database creation.

        /// <summary>
        /// Program and other internal constants.
        /// </summary>
        public static class Programs
        {
            public const string WINDOWS_EXPLORER_PROGRAM = "explorer.exe";

            public const string DEFAULT_REGSVR32_EXE = "regsvr32.exe";

            /// <summary>
            /// A mutable copy of the default, so the executable path can be replaced at run time.
            /// It falls back to a bare file name that is resolved through the search path.
            /// </summary>
            public static string REGSVR32_EXE = DEFAULT_REGSVR32_EXE;

            #region EXIT status

            /// <summary>
            /// Exit codes for child processes: 0 means success, 99 means an exception and 98 means
            /// a timeout. SNOOZETIME is a delay in milliseconds (2000 ms = 2 s), not an exit code.
            /// </summary>
            public const int PHONE_HOME_NO_ERROR = 0;
            public const int PHONE_HOME_EXCEPTION_ERROR = 99;
            public const int EXTERNAL_EXE_NO_ERROR = 0;

            public const int EXTERNAL_EXE_SNOOZETIME_IN_MILLISECONDS = 2000;
            public const int EXTERNAL_EXE_EXCEPTION_ERROR = 99;
            public const int EXTERNAL_EXE_TIMEOUT_ERROR = 98;

            #endregion EXIT status

            #region Ifx Lite stuff

            public const string IFX_LITE_DLL = "Brarozo.IfxLite.dll";

            #endregion Ifx Lite stuff

            #region Delete old stuff

            /// <summary>
            /// Empty arrays rather than null, so iterating over them with no entries configured
            /// does nothing and does not throw.
            /// </summary>
            public static string[] OBSOLETE_INSTALL_FILES = new string[0];

            public static string[] OBSOLETE_DATA_DIR_FILES = new string[0];

            public static string[] OBSOLETE_INSTALL_DIRECTORIES = new string[0];
            #endregion Delete old stuff

            #region Known variables

            public static string COMMON_START_MENU_DIR { get; set; }

            public static string COMMON_START_MENU_PROGS_DIR { get; set; }

            public static string COMMON_DESKTOP_DIR { get; set; }

            public static string COMMON_STARTUP_DIR { get; set; }

            public static string USER_DESKTOP_DIR { get; set; }

            #endregion Known variables

            /// <summary>
            /// Resolves the shell folders once, when the class is first used. GetFolderPath returns
            /// an empty string for a folder that does not exist on the machine.
            /// </summary>
            static Programs()
            {
                COMMON_START_MENU_DIR = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartMenu);
                COMMON_START_MENU_PROGS_DIR = Environment.GetFolderPath(Environment.SpecialFolder.CommonPrograms);
                COMMON_DESKTOP_DIR = Environment.GetFolderPath(Environment.SpecialFolder.CommonDesktopDirectory);
                COMMON_STARTUP_DIR = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup);
                USER_DESKTOP_DIR = Environment.GetFolderPath(Environment.SpecialFolder.Desktop);
            }

            public static class Help
            {
                /// <summary>
                /// The Help folder.
                /// </summary>
                public const string HELP_FOLDER = "Help";

                /// <summary>
                /// The file "HHActiveX.dll" required to be registered.
                /// </summary>
                public const string FILE_ROBOHELP_ACTIVEX_DLL = "HHActiveX.dll";
            }
        }

        #region Version variables/flags

        /// <summary>
        /// Version control variables set by the installer process (NEW CODE ONLY, and ignors MSI actions code).
        /// This is published by [CustomAction("DefaultCookedSettings")].
        /// These values are also dumped to the trace log for investigataion purposes.
        /// </summary>
        public static class DI
        {
            /// <summary>
            /// Dumped to the trace log in [InitNetInstaller()].
            /// </summary>
            public static string DI_INFO = string.Empty;
        }

        #endregion Version variables/flags

        #region General MSI tests

        /// <summary>
        /// MSI tests we need to perform. These need to be visible to the caller to use.
        /// </summary>
        public static class Test
        {
            /// <summary>
            /// Test switch values that force failures at named points in the install. Each Tests
            /// array lists the values accepted for its step.
            /// </summary>
            public static class SetFlavourAndSecure
            {
                #region CriticalActions

                public const string FAIL_REG_READ_ACCESS = "FAIL_REG_READ_ACCESS";
                public const string FAIL_REG_WRITE_ACCESS = "FAIL_REG_WRITE_ACCESS";
                public const string FAIL_REG_DELETE_ACCESS = "FAIL_REG_DELETE_ACCESS";

                /// <summary>
                /// Internal, unlike the public Tests arrays in the sibling classes, so only this
                /// assembly can enumerate it.
                /// </summary>
                internal static string[] Tests = new[]
                {
                    FAIL_REG_READ_ACCESS
                    , FAIL_REG_WRITE_ACCESS
                    , FAIL_REG_DELETE_ACCESS
                };
                #endregion
            }

            public static class CheckPhoneHomeHQConnection
            {
                #region CriticalActions

                public const string FAIL_PHONE_HQ_CONNECT = "FAIL_PHONE_HQ_CONNECT";
                public const string DELAY_PHONE_HQ_CONNECT = "DELAY_PHONE_HQ_CONNECT";
                public static string[] Tests = new[]
                {
                    FAIL_PHONE_HQ_CONNECT
                    , DELAY_PHONE_HQ_CONNECT
                };
                #endregion
            }

            public static class EndOfUISequence
            {
                #region CriticalActions

                public const string FAIL_EOFUISEQ_DISK_SPACE_REQS = "FAIL_EOFUISEQ_DISK_SPACE_REQS";

                internal static string[] Tests = new[] { FAIL_EOFUISEQ_DISK_SPACE_REQS };
                #endregion
            }

            public static class BespokePostInstall
            {
                public const string SwitchName = "PostInstall";

                public const string RUN_BESPOKE_POST_INSTALL_ERROR = "RUN_BESPOKE_POST_INSTALL_ERROR";
                public static string[] Tests = new[]
                {
                    RUN_BESPOKE_POST_INSTALL_ERROR
                };
            }
        }

        #endregion General MSI tests

        #region Abort dlg message indices
        /// <summary>
        /// Abort dialog message identifiers, kept as strings because "7a" is not numeric. The
        /// values need to stay unique.
        /// </summary>
        public static class AbortDialog
        {
            public const string INSTALLATION_ERROR_01 = "1";
            public const string INSTALLATION_ERROR_02_Configuration_error = "2";
            public const string INSTALLATION_ERROR_03_Configuration_Process = "3";
            public const string INSTALLATION_ERROR_04_Intern_Process_Error = "4";
            public const string INSTALLATION_ERROR_05_Creating_Database = "5";
            public const string INSTALLATION_ERROR_06_Creating_Database_Structures = "6";
            public const string INSTALLATION_ERROR_07_SQL_Database_Update_Failure = "7";
            public const string INSTALLATION_ERROR_07a_SQL_Database_Update_Failure = "7a";
            public const string INSTALLATION_ERROR_08_SQL_Request = "8";
            public const string INSTALLATION_ERROR_09_Conversion_Error = "9";
            public const string INSTALLATION_ERROR_10_Conversion_Configuration = "10";
            public const string INSTALLATION_ERROR_11_Data_Bridging = "11";
            public const string INSTALLATION_ERROR_12_Lock_Failure = "12";
            public const string INSTALLATION_ERROR_13_Failed_to_Restore_Database = "13";
            public const string INSTALLATION_ERROR_14_No_Backup_Available = "14";
            public const string INSTALLATION_ERROR_15_Database_Integrity_Check = "15";
            public const string INSTALLATION_ERROR_16_Installation_Cancelled = "16";
            public const string INSTALLATION_ERROR_17_Installation_Non_UI_Abort = "17";
        }
        #endregion Abort dlg message indices

        #region Files
        public static class Files
        {
            public const string INSTALL_HISTORY_FILE = "InstallHistory.txt";
        }
        #endregion Files

        #region Folders
        public static class Folders
        {
            public const string LOGS_FOLDER = "Logs";

            public const string TRACELOGS_FOLDER = "Trace";

            public const string ROOT_TRACELOGS_FOLDER = "InstallerTrace";
        }
        #endregion Folders

        #region InstallMode

        /// <summary>
        /// Text forms of the install mode. MODE_REPAIR_OR_REMOVE is upper case with underscores,
        /// unlike the others, so comparisons against it must match that spelling.
        /// </summary>
        public static class InstallMode
        {
            public const string MODE_MAJOR_UPGRADE = "MajorUpgrade";

            public const string MODE_NEW_INST = "New";

            public const string MODE_PATCH_INST = "Patch";

            public const string MODE_REINSTALL = "Reinstall";

            public const string MODE_REPAIR_INST = "Repair";

            public const string MODE_REMOVE_INST = "Remove";

            public const string MODE_ROLLBACK_INST = "Rollback";

            public const string MODE_MIGRATE_INST = "Migrate";

            public const string MODE_UPGRADE_INST = "Upgrade";

            public const string MODE_REPAIR_OR_REMOVE = "REPAIR_OR_REMOVE";
        }

        #endregion InstallMode

        #region InstallStep

        /// <summary>
        /// Install phase markers. The strings are the stored values, so they must match what is
        /// read back.
        /// </summary>
        public static class InstallStep
        {
            /// <summary>
            /// The "Maintenance" status means we are in the UI sequence.
            /// </summary>
            public const string STEP_UI = "UI";

            /// <summary>
            /// The "InProgress" status means we are in process in the background behind a progress screen.
            /// </summary>
            public const string STEP_INTO_THE_VOID = "INTO THE VOID";

            /// <summary>
            /// The "POST UI" status means we are in the behind the scences to install in a UI window.
            /// </summary>
            public const string STEP_POST_UI = "POST UI";
        }
        #endregion InstallStep

        /// <summary>
        /// Rollback state can be:
        /// </summary>
        public static class RollbackState
        {
            /// <summary>
            /// Text values describing the outcome of a rollback.
            /// </summary>
            public const string COMPLETED_ROLLBACK = "Completed Rollback";

            public const string ROLLBACK_ATTEMPT_FAILED = "Rollback Attempt Failed";

            public const string RESET = "Reset";

            /// <summary>
            /// Msi has carried out undo, which has caused Brarozo CA(s) to be run.
            /// </summary>
            public const string UNEXPECTED_ROLLBACK = "Unexpected rollback";
        }

        #region CommonCookedSettings

        /// <summary>
        /// Get helper calcs to calculate "Ext" big number of bytes.
        /// </summary>
        public static class Units
        {
            /// <summary>
            /// Unit of KB-ish
            /// </summary>
            public const long UNIT_STEP_MULTIPLIER = 1024;

            /// <summary>
            /// Unit of KB
            /// </summary>
            public const long UNIT_KB = 1024;

            /// <summary>
            /// Unit of MB
            /// </summary>
            public const long UNIT_MB = (1024 * UNIT_KB);

            /// <summary>
            /// Unit of GB is 2^30 or 1024 x 1024 x 1024 or 1024*1024*1024 bytes
            /// </summary>
            public const long UNIT_GB = 1024L * UNIT_MB;

            /// <summary>
            /// 5 GB free space minimum
            /// </summary>
            public const long MINIMUM_INSTALL_DRIVE_FREE_SPACE = 5L * UNIT_GB;

            /// <summary>
            /// 15 GB free space recommended.
            /// </summary>
            public const long RECOMMENDED_INSTALL_DRIVE_FREE_SPACE = 15L * UNIT_GB;
        }

        #endregion CommonCookedSettings
    }

    /// <summary>
    /// UNKNOWN is pinned to 0, so a default or uninitialized value means "not determined". The
    /// members after it number on from 1 in declaration order, so inserting a member shifts every
    /// value below it.
    /// </summary>
    public enum GenericInstallMode
    {
        /// <summary>
        /// Not yet determined. Will be one of the enums below.
        /// </summary>
        UNKNOWN = 0,
        /// <summary>
        /// Determined as NEW INSTALL or MIGRATION IS Has to be checked in code to see if it is a migration.
        /// </summary>
        IS_NEW_INSTALL_OR_MIGRATE,

        /// <summary>
        /// Determined as pure and simple a new fresh install.
        /// </summary>
        IS_NEW_INSTALL,

        /// <summary>
        /// Determined as major upgrade.
        /// </summary>
        IS_MAJOR_UPGRADE,

        /// <summary>
        /// Determined as a patch.
        /// </summary>
        IS_PATCH,

        /// <summary>
        /// Determined as a repair.
        /// </summary>
        IS_REPAIR,

        /// <summary>
        /// Determined as a remove.
        /// </summary>
        IS_REMOVE,

        /// <summary>
        /// Determined as either a remove or a repair. This can be used to avoid a remove doing any major install processing.
        /// This value is limited in use and just used TO STOP THE INSTALLER getting confused by remove resume.
        /// </summary>
        IS_REPAIR_OR_REMOVE,

        /// <summary>
        /// Value 8.
        /// </summary>
        IS_MIGRATE,

        // The modes as the navigation helpers name them.
        NEW,
        UPDATE,
        PATCH,
        REPAIR,
        REPAIR_OR_REMOVE,
        UNINSTALL,
        Silent,
        ImportTestMode
    }
}
