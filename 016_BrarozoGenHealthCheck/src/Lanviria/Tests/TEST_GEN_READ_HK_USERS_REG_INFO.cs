using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.DirectoryServices.AccountManagement;
using System.Linq;
using System.Security.Principal;
using System.Text;
using System.Xml.Schema;
using Brarozo.GenHealthCheck.Framework;
using Brarozo.GenHealthCheck.Tests;
using Brarozo.IfxLite;
using Brarozo.IfxLite.Error;
using Brarozo.Lanviria;
using Brarozo.Lanviria.Common.Schema;
using Brarozo.Lanviria.Framework;
using Microsoft.Win32;
using Brarozo.GenHealthCheck.SingleTests;

namespace Brarozo.GenHealthCheck.Lanviria.Tests {
    /// <summary>
    /// Negative codes index the message texts; each {0} and {1} is filled with the config file path
    /// or the reference.
    /// </summary>
    public class TEST_GEN_READ_HK_USERS_REG_INFO : TestInfoBase {
        public const string NAME = "TEST_GEN_READ_HK_USERS_REG_INFO";

        public static ITestId Id {
            get { return new TestId(NAME); }
        }

        public const int APP_CONFIG_FILE_MISSING = -1;
        public const int CANNOT_PARSE_APP_CONFIG_FILE = -2;
        public const int CUST_REF_MISSING = -3;
        public const int CUST_REF_BLANK = -4;
        public const int CUST_REF_INVALID = -5;

        /// <summary>
        /// Load the text dictionary for this test
        /// </summary>
        public override void LoadTextDictionary() {
            base.Texts = new Dictionary<int, string>() {
                {GAI_ERROR, "Read the HKU Registry"},
                {GAI_SUCCESS, "Read the HKU Registry"},                            //GAI_SUCCESS      
                {GAI_INFORMATION, "Read the HKU Registry"},                        //GAI_INFORMATION  
                {GAI_FAILURE, "Read the HKU Registry"},                            //GAI_FAILURE      

                {APP_CONFIG_FILE_MISSING, @"The expected configuration file [{0}] is missing from the installation directory.

Unable to determine your Customer Reference number."},
                {CANNOT_PARSE_APP_CONFIG_FILE, @"Cannot parse the configuration file [{0}].

It is possible that the configuration file has been corrupted.

Unable to determine your Customer Reference number."},
                {CUST_REF_MISSING,              @"The Customer Reference is missing from the configuration file [{0}]."},
                { CUST_REF_BLANK,               @"The Customer Reference field is blank in the configuration file [{0}].

It is possible that the configuration file has been corrupted.

Unable to determine your Customer Reference number."},
                { CUST_REF_INVALID,               @"The Customer Reference [{0}] is not a valid reference number, in the configuration file [{1}].

It is possible that the configuration file has been corrupted.

Unable to determine your Customer Reference number."},
            };
        }
    }

    [Export(typeof(ITestBuilder))]
    [PartCreationPolicy(CreationPolicy.NonShared)]
    [ExportTestId(TestName = TEST_GEN_READ_HK_USERS_REG_INFO.NAME)]

    internal class Builder_ScanHKUsersRegistry : Brarozo.GenHealthCheck.SingleTests.TestBuilder {

        [ImportingConstructor]
        public Builder_ScanHKUsersRegistry(IGenHealthCheckModel model)
            : base(model, new TEST_GEN_READ_HK_USERS_REG_INFO()) {

            // The handler is attached in the constructor, so each clone made through Clone gets
            // its own subscription.
            Test.CurrentTestRun.ExecuteTestHandler += ScanHKUsersRegistry;
        }

        #region ITestBuilder Implementation

        public override ITestBuilder Clone() {
            return new Builder_ScanHKUsersRegistry(Model);
        }

        public void ScanHKUsersRegistry(object sender, ExecuteTestEventArgs e) {
            SafeTestActionWithoutRegistry("ScanHKUsersRegistry", e, (ITestHelper helper) => {
                helper.SetInProgress();

                StringBuilder errMsg = new StringBuilder();
                // The tax year is fixed here and fills any {0} placeholder in the HKCU key
                // templates.
                bool res = ScanHKU(helper, "2019", errMsg);

                // errMsg is traced on failure so the collected errors are kept; the status is
                // still set to OK.
                if (!res) {
                    helper.TraceMessage(errMsg.ToString());
                }

                helper.SetFinalStatusOK();
            }, Model.IsInUIMode
            );
        }

        #endregion

        /// <summary>
        /// Returns true only when no step added an error; any exception is caught and recorded in
        /// errors.
        /// </summary>
        private bool ScanHKU(ISimpleTraceLog helper, string currentTaxYear, StringBuilder errors) {
            int errorCount = 0;             //if this is >zero then we return false

            try {
                const string FIRST_PART_OF_KEY = @"Software\VB and VBA Program Settings";

                List<string> currentUserKeys = new List<string> ();
                foreach ( string userKey in LanviriaGlobal.Reg.Installer.HKCU_KEYS ) {
                    // Substitute the tax year
                    string clonedKey = userKey;
                    // Only templates containing a brace go through string.Format, so keys with no
                    // placeholder are used as they are.
                    if ( !( userKey.IndexOf ( '{' ) == -1 ) ) {
                        clonedKey = string.Format ( userKey, currentTaxYear );
                    }
                    currentUserKeys.Add ( string.Format ( @"{0}\{1}", FIRST_PART_OF_KEY, clonedKey ) );
                }


                // The current user's SID picks out their own hive under HKU and is left out of the
                // targets.
                string sid = UserPrincipal.Current.Sid.ToString();
           
                string ourKey = String.Format(@"{0}\{1}", sid, FIRST_PART_OF_KEY);

                bool pathExists = LocalRegEx.DoesRegistryKeyExist(LocalRegEx.HKU, ourKey);
                if (pathExists) {
                    //We have to find all users in HKU that is NOT the current user
                    List<string> otherUsers = LocalRegEx.HKU.GetSubKeyNames()
                                    .Where(skn => skn.Length > 12 &&
                                                  skn.IndexOf("_Classes") == -1 &&
                                                  false == string.Equals(skn, sid))
                                    .ToList();

                    // ToList never returns null, so this branch is always taken, even when the
                    // list is empty.
                    if (null != otherUsers) {
                        //for each detected user - find the key we have created and CLONE it to the detected users registry
                        //The key we have to find is in the currentUserKeys list
                        foreach (string key in currentUserKeys) {

                            //we have to replace the current users SID with each of the detected users SID to clone this key to each user in HKU
                            string fullLocalHKUKey = String.Format(@"{0}\{1}", sid, key);

                            //does the key exist in HKU in our local (current) user
                            bool localPathKeyExists = LocalRegEx.DoesRegistryKeyExist(LocalRegEx.HKU, fullLocalHKUKey);

                            if (localPathKeyExists) {
                                // Only keys the current user really has are cloned; the failure
                                // count from each clone adds to the total.
                                errorCount += CloneOurKey(helper, sid, fullLocalHKUKey, otherUsers, errors);
                            }
                        }

                        #region logging

                        // Users still missing the settings root get a marker value written under
                        // it.
                        foreach (string userKey in otherUsers) {
                            string check = string.Format(@"{0}\{1}", userKey, FIRST_PART_OF_KEY);
                            bool exists = LocalRegEx.DoesRegistryKeyExist(LocalRegEx.HKU, check);

                            if (false == exists) {
                                //This user did not have our key - we need to write it
                                LocalRegEx.SetRegistryValue(LocalRegEx.HKU, check + @"\", "BRAROZO", true);
                            }

                            helper.TraceMessage("Cloning current user keys to HKU\\[{0}]", userKey);
                        }

                        #endregion

                    } else {
                        helper.TraceMessage("Only detected a single non-default user account");
                    }
                } else {
                    ++errorCount;
                    errors.AppendLine("No non-default user account detected");
                }
            } catch (Exception ex) {
                ++errorCount;
                errors.AppendLine("ScanHKU failed").AppendLine(ex.ExceptionToDetailsString(true));
            }

            bool ret = (0 == errorCount) ? true : false;
            return ret;
        }

        /// <summary>
        /// Swaps the current SID for each target SID in the key path; a failure for one user is
        /// counted and the loop goes on with the remaining users.
        /// </summary>
        private int CloneOurKey(ISimpleTraceLog helper, string sid, string currentUserKey, List<string> otherUsers, StringBuilder errors) {

            int errorCount = 0;             //if this is >zero then we return false
            //At this point we KNOW currentUserKey exists so we just need to clone all of its values

            foreach (string userKey in otherUsers) {
                try {
                    string newKey = currentUserKey.Replace(sid, userKey);
                    LocalRegEx.CloneRegistryKey(LocalRegEx.HKU, currentUserKey, newKey);
                } catch (Exception ex) {
                    ++errorCount;
                    errors.AppendFormat("Failed to clone [{0}]", currentUserKey).AppendLine().AppendLine(ex.ExceptionToDetailsString(true));
                }
            }

            return errorCount;
        }
    }

}
