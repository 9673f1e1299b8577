/*
 * Holds the test name and result codes for the scan of existing local installations, and maps each
 * code to a message template. LoadTextDictionary fills Texts with the display name, the summary
 * and one message per code. The code that reports a result must supply the placeholders in the
 * order each template numbers them.
 */
using System;
using System.ComponentModel.Composition;
using Brarozo.GenHealthCheck.Core.Errors;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.Lanviria;    
using Brarozo.IfxLite;
namespace Brarozo.GenHealthCheck.Lanviria.Tests
{
    public class TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA_INFO : TestInfoBase
    {
        public const string NAME = "TEST_SCAN_FOR_EXISTING_LOCAL_INSTALLATIONS_LANVIRIA";


        public const int NO_DRIVE_LETTER = -8;
        public const int IS_NEW_OR_MIGRATE = -2;
        /// <summary>
        /// IS_PATCH and the two version codes are static fields rather than constants, so unlike
        /// the two codes above they cannot appear in switch case labels or attribute arguments.
        /// </summary>
        public static int IS_PATCH = -3;
        public static int INVALID_DIR_VER_TOO_LOW = -4;
        public static int INVALID_DIR_VER_TOO_HIGH = -5;


        /// <summary>
        /// Builds a new TestId from NAME on every read.
        /// </summary>
        public static TestId Id
        {
            get
            {
                return new TestId(NAME);
            }
        }
        #region ITestInfoHints Members

        /// <summary>
        /// The too-low template takes five arguments, {0} through {4}, while the too-high one takes
        /// four and puts the installed version at {1} and the installer at {2}, so callers must
        /// pass arguments in each template's own order.
        /// </summary>
        public override void LoadTextDictionary()
        {
            Texts = new System.Collections.Generic.Dictionary<int, string>
						  {
							  {TEST_DISPLAY_NAME, "Scan Installation Environment"},
							  {TEST_DISPLAY_SUMMARY, "Scan PC for existing {0} installations."},
							  {
									NO_DRIVE_LETTER,
										"No suitable fixed drive found for the installation directory.\n\n" +
										"Please check permissions and drive space availablity"
									},
                                     
							  {
									IS_NEW_OR_MIGRATE,
										"One or more directories have been identified as existing installations but there is no valid registry entry.\nClick Next for further options."
									},
                                		  {
									  IS_PATCH,
									  "This service pack can only be applied to a fully configured installation.\n\n" +
									  "This installation package cannot be used to deploy a new installation.\n\n" +
                                      "Please check our website {0} for details on our installers."
								  },
						{
						INVALID_DIR_VER_TOO_LOW,
						"The current version of {0} {1} that is installed on this machine cannot be updated by the {2} installer.\n\n" +
						"The minimum version that can be upgraded by this installer is {3}\n\n" +
                        "Please check our website {4} for details on our installers."
						},
						{
						INVALID_DIR_VER_TOO_HIGH,
						"The current version of {0} that is installed on this machine cannot be downgraded by the {2} installer.\n\n" +
						"There is already a higher version ({1}) installed on the machine\n\n" +
                        "Please check our website {3} for details on our installers."
						}
					  };
        }
        #endregion

    }



}
