using System;
using System.Collections.Generic;
using System.ComponentModel.Composition;
using System.IO;
using Brarozo.Generic;
using Brarozo.GenHealthCheck.Core.PIHCProperties;
using Brarozo.GenHealthCheck.Core.Errors;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.IfxLite;
using Brarozo.GenHealthCheck.Core;
using Brarozo.GenHealthCheck.Core.Extensions;
using Brarozo.Lanviria;
using Brarozo.Lanviria.AccessQueryManager64;
using Brarozo.Lanviria.HistoryUtils;
using Brarozo.Generic.Common;


namespace Brarozo.GenHealthCheck.Lanviria.Tests
{
    public class TEST_GEN_READ_LANVIRIA_CUSTOMER_DETAILS_INFO : TestInfoBase
    {
        public const string NAME = "TEST_GEN_READ_LANVIRIA_CUSTOMER_DETAILS";

        /// <summary>
        /// Error codes are negative so they cannot clash with the display-name and summary keys in
        /// the same Texts dictionary.
        /// </summary>
        public const int APP_CONFIG_FILE_MISSING = -1;
        public const int CANNOT_PARSE_APP_CONFIG_FILE = -2;
        public const int CUST_REF_MISSING = -3;
        public const int CUST_REF_BLANK = -4;
        /// <summary>
        /// This message takes two arguments: the reference first, then the file.
        /// </summary>
        public const int CUST_REF_INVALID = -5;

        public static ITestId Id
        {
            get { return new TestId(NAME); }
        }

        #region ITestInfoHints Members

        public override void LoadTextDictionary()
        {
            Texts = new Dictionary<int, string>
                        {
                            {TEST_DISPLAY_NAME, "Read the Customer Details"},
                            {TEST_DISPLAY_SUMMARY, "Reads the customer reference from various possible locations"},




                            {
                                APP_CONFIG_FILE_MISSING,
                               "The expected configuration file [{0}] is missing from the installation directory.\n\n" +
                               "Unable to determine your Customer Reference number."
                                },
                            {
                                CANNOT_PARSE_APP_CONFIG_FILE,
                                "Cannot parse the configuration file [{0}].\n\n" +
                                "It is possible that the configuration file has been corrupted.\n\n" +
                                "Unable to determine your Customer Reference number."
                            },
                            {
                                CUST_REF_MISSING,
                                "The Customer Reference is missing from the configuration file [{0}]."
                            },
                            {
                                CUST_REF_BLANK,
                                "The Customer Reference field is blank in the configuration file [{0}].\n\n" +
                                "It is possible that the configuration file has been corrupted.\n\n" +
                                "Unable to determine your Customer Reference number."
                            },
                            {
                                CUST_REF_INVALID,
                                "The Customer Reference [{0}] is not a valid reference number, in the configuration file [{1}].\n\n" +
                                "It is possible that the configuration file has been corrupted.\n\n" +
                                "Unable to determine your Customer Reference number."
                            }
                        };
        }


        #endregion
    }


    /// <summary>
    /// Read customer details from various sources inc.:
    /// 
    /// + Install history records in the data dir
    /// + Access DB in the data dir
    /// 
    /// </summary>
    [Export(typeof(ITestBuilder))]
    [PartCreationPolicy(CreationPolicy.NonShared)]
    [ExportTestId(TestName = TEST_GEN_READ_LANVIRIA_CUSTOMER_DETAILS_INFO.NAME)]
    class Builder_ReadLanviriaCustomerDetails : TestBuilder, ITestBuilder
    {
        /// <summary>
        /// One handler is subscribed per instance; Clone creates a fresh one so subscriptions are
        /// not shared.
        /// </summary>
        [ImportingConstructor]
        public Builder_ReadLanviriaCustomerDetails(IGenHealthCheckModel model)
            : base(model, new TEST_GEN_READ_LANVIRIA_CUSTOMER_DETAILS_INFO())
        {
            this.Test.CurrentTestRun.ExecuteTestHandler += new EventHandler<ExecuteTestEventArgs>(this.ReadLanviriaCustomerDetails);
        }

        public override ITestBuilder Clone()
        {
            return (new Builder_ReadLanviriaCustomerDetails(Model));
        }
        public void ReadLanviriaCustomerDetails(object sender, ExecuteTestEventArgs e)
        {
            SafeTestActionWithoutRegistry (
                "ReadLanviriaCustomerDetails",
                e,
                (helper) =>
                {
                    helper.SetInProgress();

                    var userConfig = Model.ActiveInstall.UserConfigFile as ILanviriaUserConfigFile;

                    // The key of the default settings is the product key used for both the history
                    // lookup and the Access query.
                    var productName = LanviriaGlobal.DefaultSettings.GetDefaultSettings().Key;
                    string dataDir = userConfig.DataDir;


                    // With no data directory there is no history and no database to read, so the
                    // customer reference is left untouched and the test still passes.
                    if( System.IO.Directory.Exists ( dataDir ) )
                    {
                        helper.TraceMessage("Checking for previous installs of this product family...");
                        LanviriaInstallRun lastInstall =
                            LanviriaInstallHistoryFactory.HistoryUtils.GetLastInstallerRun(productName, dataDir);

                        //if we find a historical records to suggest there's been a previous install of this package
                        //in this data directory, then this is definitely NOT a first time install
                        if (lastInstall.HasInstallerRun)
                        {
                            //its possible for an install to exist, but with
                            //the customer details wiped or set to an empty value
                            //when this happens its IMPOSSIBLE to pull back the current install in the last step
                            //To accomodate this eventuality, if we cannot get the customer reference
                            //from the historical records we MUST pull it back from the access DB.
                            //The reason its impossible to get back the current install if this
                            //happens is because the Access DB query, wont' find begin records
                            //where the client ID hasn't been set and is either empty or just a string
                            //of spaces. Matching client profile records *cannot* be returned

                            if ( !CoreExtensions.IsCompanyRefUnregisteredOrEmpty(lastInstall.CompanyReference))
                            {
                                // The reference from history wins, and the Access database is not
                                // consulted at all.
                                userConfig.CustomerReference = lastInstall.CompanyReference;
                                helper.TraceMessage("Latest install found: Installer Family: [{0}]  Company Ref [{1}] Date: {2}",
                                        lastInstall.ParentInstallerType, lastInstall.CompanyReference, lastInstall.SubTypeCollection[0].Timestamp.ToString("yyyy-MM-dd HH:mm:ss"));
                            }
                            else
                            {
                                helper.TraceMessage("Found latest install record but Customer Reference is empty");
                                FindCustomerRefInAccessDB(helper, userConfig, productName, dataDir);
                            }
                        }
                        else
                        {
                            helper.TraceMessage("No previous installs for this product family found:");
                            // The reason text is altered before tracing so that any web address in
                            // it is not logged in its usual form.
                            helper.TraceMessage("Reason: [{0}]", lastInstall.ReasonNotFound.Replace("http://", "[http]://"));
                            FindCustomerRefInAccessDB(helper, userConfig, productName, dataDir);
                        }
                    }
                    else
                    {
                        helper.TraceMessage("This is a new install... no customer details available yet");
                    }






                    // This test never fails on a missing reference. It always ends OK and leaves
                    // CustomerReference empty or unchanged.
                    helper.SetFinalStatusOK();
                }, Model.IsInUIMode);
        }


        internal class CustNameAndRef
        {
            public string CustRef { get; set; }
            public string CustName { get; set; }
        }
        /// <summary>
        /// Always overwrites CustomerReference. A failed lookup clears it to empty, and does not
        /// keep any earlier value.
        /// </summary>
        internal void FindCustomerRefInAccessDB(ITestHelper helper, ILanviriaUserConfigFile ucf, string productKey, string dataDir)
        {
            helper.TraceMessage(string.Empty);
            string custRef = string.Empty;
            helper.TraceMessage("Checking Access database for Customer Reference...");
            custRef = ReadClientIdFromAccessDB(helper, productKey, dataDir);
            if (!string.IsNullOrEmpty(custRef))
            {
                helper.TraceMessage("Customer Reference from database: [{0}]", custRef);
                ucf.CustomerReference = custRef;
            }
            else
            {
                helper.TraceMessage("Failed to read customer details");
                ucf.CustomerReference = string.Empty;
            }
        }

        /// <summary>
        /// Primary means of recovering the customer reference number even when no previous install
        /// can be detected in the install history
        /// 
        /// This will query the Access DB that sits in the data dir
        /// <remarks>
        /// This uses the access command executor from the assembly [Brarozo.Lanviria.AccessQueryManager64]
        /// to locate the Access query executable and read the client id with it
        /// </remarks>
        /// </summary>
        /// <param name="helper">Test helper. Pretty much self-explanatory</param>
        /// <param name="productKey">Product key for a PIHC family of installers</param>
        /// <param name="dataDir">DataDir for the install in question</param>
        /// <returns>The client id, or an empty string if it could not be read</returns>
        internal string ReadClientIdFromAccessDB(Brarozo.IfxLite.ISimpleTraceLog helper, string productKey, string dataDir)
        {
            var clientId = string.Empty;

            IAccessCommandExecutor access = AccessCommandFactory.Executor;
            // Tracing is turned on explicitly for this lookup so that the Access query steps
            // appear in the log.
            access.CanSuppressNormalTracing = false;
            // Without the query executable no lookup is tried, and the method returns an empty
            // string.
            bool foundCommands = access.FindAccessQueryExe(helper);

            if (foundCommands)
            {
                clientId = access.GetAccessDBClientId(helper, productKey, dataDir);
            }

            return clientId;
        }


        /// <summary>
        /// Reads the whole file with no existence check, so a missing file throws from here.
        /// </summary>
        internal static void DumpAppConfigFileToTrace(ITestHelper helper, string file)
        {
            helper.TraceMessage("=======================================================");
            helper.TraceMessage(File.ReadAllText(file));
            helper.TraceMessage("=======================================================");
        }


    }
}
