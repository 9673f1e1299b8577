/*
 * Groups string constants for Lanviria health checks: a trial customer reference, one phase name
 * and three step names. The value of each phase and step constant is the same as its identifier,
 * so the value can be matched against the constant's name.
 */
namespace Brarozo.GenHealthCheck.Lanviria
{
    public static class LanviriaPIHCGlobal
    {

        public static class CustomerDetails
        {
            public const string TRIAL_CUSTOMER_REF = @"IAS-000000";
        }

        public static class Phases
        {
            public const string PHASE_INSTALL_SPECIFIC_SCAN_2 = "PHASE_INSTALL_SPECIFIC_SCAN_2";
        }

        public static class Steps
        {
            public const string STEP_INSTALL_DIRECTORY = "STEP_INSTALL_DIRECTORY";
            public const string STEP_DATA_DIRECTORY = "STEP_DATA_DIRECTORY";

            //Lanviria specific
            public const string STEP_NEW_OR_MIGRATE_DECISION = "STEP_NEW_OR_MIGRATE_DECISION";

        }


    }
}
