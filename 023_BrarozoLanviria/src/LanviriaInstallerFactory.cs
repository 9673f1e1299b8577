namespace Brarozo.Lanviria
{
    /// <summary>
    /// Factory object to create concrete installer sub types
    /// </summary>
    static public class LanviriaInstallerFactory
    {
        /// <summary>
        /// Indices identifying the three sub types, in the order of the factory methods below.
        /// </summary>
        public const int
                    KEY_ACCOUNTANT_SUITE_IDX = 0,
                    KEY_PAYROLL_IDX = 1,
                    KEY_COMPAC_IDX = 2;

        /// <summary>
        /// Needs to be stored as a contructor arg to the mono-installer 
        /// </summary>
        public const string LANVIRIA_SUBTYPE_KEY = "LANVIRIA_SUBTYPE_KEY";

        private const string
            PRODNAME_ACCOUNTANT_SUITE = "Lanviria Accountant Suite",
            PRODNAME_PAYROLL = "Lanviria Payroll",
            PRODNAME_COMPAC = "Lanviria Compac";

        /// <summary>
        /// Each template takes the install root as argument 0 and the product name as argument 1,
        /// so "R" and "P" produce "R\P\Properties".
        /// </summary>
        internal const string //Used as a formated string. ARG: 0 = install root; 1 = product name
                REG_INSTALL_DIRS_TEMPLATE = "{0}\\{1}",
                //This is where configuration data from a interpreted ktime_pro.pro file is stored. ARG: 0 = install root; 1 = product name
                REG_INSTALL_PROPERTY_KEYS_TEMPLATE = "{0}\\{1}\\Properties",
                //This is where registry keys that map pro file keys to visually formatted headings for display and editing are. ARG: 0 = install root; 1 = product name
                REG_INSTALL_TEMP_AREA_KEYS_TEMPLATE = "{0}\\{1}\\Tmp";


        /// <summary>
        /// Each call returns a new instance. Exactly one of the Is* flags is true, and detection
        /// branches on those flags in the order AccountantSuite, Payroll, Compac.
        /// </summary>
        static public ILanviriaInstallerSubType CreateAccountantSuiteInstallerSubType()
        {
            var subType = new LanviriaInstallerSubType
            {
                            Key = "KTIME_ACC",
                            ProductName = PRODNAME_ACCOUNTANT_SUITE,
                            IsAccountantSuite = true,
                            IsCompac = false,
                            IsPayroll = false,
                            LoggingPrefix = "KTIME_ACC",
                            ApplicationId = "800",
                            DefaultInstallRootDir = Directories.DefaultLocalInstallRootDir(),
                            DefaultDataRootDir = Directories.DefaultLocalDataRootDir(),
                            VersionFileName = "Brarozo.Lanviria.Accountant.Version.dll"
            };

            return subType;
        }

        static public ILanviriaInstallerSubType CreatePayrollInstallerSubType()
        {
            var subType = new LanviriaInstallerSubType
            {
                            Key = "KTIME_PAY",
                            ProductName = PRODNAME_PAYROLL,
                            IsAccountantSuite = false,
                            IsCompac = false,
                            IsPayroll = true,
                            LoggingPrefix = "KTIME_PAY",
                            ApplicationId = "801",
                            DefaultInstallRootDir = Directories.DefaultLocalInstallRootDir(),
                            DefaultDataRootDir = Directories.DefaultLocalDataRootDir(),
                            VersionFileName = "Brarozo.Lanviria.Payroll.Version.dll"
            };

            return subType;
        }

        static public ILanviriaInstallerSubType CreateCompacInstallerSubType()
        {
            var subType = new LanviriaInstallerSubType
            {
                            Key = "KTIME_COMPAC",
                            ProductName = PRODNAME_COMPAC,
                            IsAccountantSuite = false,
                            IsCompac = true,
                            IsPayroll = false,
                            LoggingPrefix = "KTIME_COMPAC",
                            ApplicationId = "802",
                            DefaultInstallRootDir = Directories.DefaultLocalInstallRootDir(),
                            DefaultDataRootDir = Directories.DefaultLocalDataRootDir(),
                            VersionFileName = "Brarozo.Lanviria.Compac.Version.dll"
            };

            return subType;
        }
    }//End of class LanviriaInstallerFactory
}
