/*
 * Reads the customer reference from ptp_userconfig.xml in a given directory, checks it, and
 * reports the outcome as a CustRefInfo. It loads the message table first and then runs a chain of
 * checks: the file exists, the XML parses, a CustId element exists, its value is not blank, and it
 * matches the pattern. The first check that fails sets IsFailed, formats its message and stores
 * the traced text as ErrorMessage. The success path sets only CustomerReference and IsSuccessful.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Xml.Linq;
using System.Text.RegularExpressions;
using Brarozo.IfxLite;
using System.IO;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    internal class CustomerRefReader 
        : ICustomerRefReader
    {
        public ICustRefInfo
        ReadCustomerReferenceFromAppConfigFile(IInstallTraceLog helper, string directory)
        {
            // Texts stays null until this runs, so it must come before any failure branch indexes
            // into it.
            TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.LoadTextDictionary();

            CustRefInfo info = new CustRefInfo();

            string configFile = Path.Combine(directory, "ptp_userconfig.xml");

            helper.TraceMessage(
                "Locating application configuration file [{0}]...\n",
                configFile);


            StringBuilder sb = new StringBuilder();


            if (File.Exists(configFile))
            {
                try
                {
                    var xml = XDocument.Load(configFile);

                    // Descendants searches the whole tree, so the first CustId at any depth below
                    // the root is used and later ones are ignored.
                    var nodeNameCustId = xml.Root
                        .Descendants((XName)"CustId").FirstOrDefault();

                    if (nodeNameCustId != null)
                    {
                        
                        var resultCustId = nodeNameCustId.Value;
                        if (!string.IsNullOrWhiteSpace(resultCustId))
                        {

                            // Accepts three forms, ignoring case: a letter or digit, four digits,
                            // a dash and two digits (for example A1234-56), or IAS- or ISG-
                            // followed by six digits. Each alternative is anchored, so a value
                            // with a leading space fails.
                            var regexCustId = new Regex(
@"^[a-zA-Z0-9][0-9]{4}-[0-9]{2}$|^IAS-[0-9]{6}$|^ISG-[0-9]{6}$",
                                RegexOptions.IgnoreCase | RegexOptions.Singleline);

                            if (regexCustId.IsMatch(resultCustId))
                            {
                                info.CustomerReference = resultCustId;
                                info.IsChecked = IsChecked.IsSuccessful;

                                helper.TraceMessage(
                                    "Successfully retrieved Customer Reference [{0}]",
                                    resultCustId);
                            }
                            else
                            {
                                info.IsChecked = IsChecked.IsFailed;
                                sb.AppendFormat(
                                    TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.Texts[TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.CUST_REF_INVALID],
                                    resultCustId,
                                    configFile);

                                // The value TraceMessage returns is stored as ErrorMessage, so the
                                // message is logged and reported in one step.
                                info.ErrorMessage = helper.TraceMessage(sb.ToString());

                                // The raw file is dumped only when the element was found but is
                                // blank or invalid, so its XML can be inspected in the trace.
                                DumpAppConfigFileToTrace(helper, configFile);
                            }
                        }
                        else
                        {
                            info.IsChecked = IsChecked.IsFailed;
                            sb.AppendFormat(
                                TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.Texts[TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.CUST_REF_BLANK],
                                configFile);

                            info.ErrorMessage = helper.TraceMessage(sb.ToString());

                            DumpAppConfigFileToTrace(helper, configFile);

                        }

                    }
                    else
                    {
                        info.IsChecked = IsChecked.IsFailed;
                        sb.AppendFormat(
                            TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.Texts[TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.CUST_REF_MISSING],
                            configFile);

                        info.ErrorMessage = helper.TraceMessage(sb.ToString());

                    }

                }
                catch (Exception ex)
                {
                    info.IsChecked = IsChecked.IsFailed;

                    sb.AppendFormat(
                        TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.Texts[TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.CANNOT_PARSE_APP_CONFIG_FILE],
                        configFile)
                        .AppendLine()
                        .AppendLine(ExceptionToDetailsHelper.ExceptionToDetailsString(ex, true));

                    info.ErrorMessage = helper.TraceMessage(sb.ToString());

                    // The dump has its own try because whatever broke parsing, such as an
                    // unreadable file, can also break ReadAllText; that exception is dropped so
                    // the parse error is still returned.
                    try
                    {
                        DumpAppConfigFileToTrace(helper, configFile);
                    }
                    catch (Exception)
                    {
                    }

                }
            }
            else
            {
                info.IsChecked = IsChecked.IsFailed;

                sb.AppendFormat(
                    TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.Texts[TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO.APP_CONFIG_FILE_MISSING],
                    configFile);

                info.ErrorMessage = helper.TraceMessage(sb.ToString());

            }
            return info;
        }

        /// <summary>
        /// Reads the whole file in one call and lets any IO exception reach the caller.
        /// </summary>
        internal static void DumpAppConfigFileToTrace(IInstallTraceLog helper, string file)
        {
            helper.TraceMessage("=======================================================");
            helper.TraceMessage(File.ReadAllText(file));
            helper.TraceMessage("=======================================================");
        }
    }

    /// <summary>
    /// CustomerReference stays null on every failure path, so IsChecked is the field to test first.
    /// </summary>
    internal class CustRefInfo : ICustRefInfo
    {
        public IsChecked IsChecked { get; set; }
        public string CustomerReference { get; set; }
        public string ErrorMessage { get; set; }
    }

    public class TEST_READ_CUST_REF_FROM_APP_CONFIG_FILE_INFO
    {

        public static Dictionary<int, string> Texts { get; protected set; }

        /// <summary>
        /// These negative codes are the keys into Texts; they are static but not readonly, so
        /// reassigning one before LoadTextDictionary changes the key its message is stored under.
        /// </summary>
        public static int APP_CONFIG_FILE_MISSING = -1;
        public static int CANNOT_PARSE_APP_CONFIG_FILE = -2;
        public static int CUST_REF_MISSING = -3;
        public static int CUST_REF_BLANK = -4;
        public static int CUST_REF_INVALID = -5;

        /// <summary>
        /// Replaces Texts with a new dictionary on each call; Dictionary.Add throws
        /// ArgumentException if two codes hold equal values.
        /// </summary>
        public static void LoadTextDictionary()
        {
            Dictionary<int, string> dict = new Dictionary<int, string>();
            dict.Add(APP_CONFIG_FILE_MISSING, "The expected configuration file [{0}] is missing from the installation directory.\n\nUnable to determine your Customer Reference number.");
            dict.Add(CANNOT_PARSE_APP_CONFIG_FILE, "Cannot parse the configuration file [{0}].\n\nIt is possible that the configuration file has been corrupted.\n\nUnable to determine your Customer Reference number.");
            dict.Add(CUST_REF_MISSING, "The Customer Reference is missing from the configuration file [{0}].\n\nThe application has not been registered yet.");
            dict.Add(CUST_REF_BLANK, "The Customer Reference field is blank in the configuration file [{0}].\n\nIt is possible that the configuration file has been corrupted.\n\nUnable to determine your Customer Reference number.");
            // This is the only message with two placeholders: {0} is the rejected value and {1} is
            // the file path.
            dict.Add(CUST_REF_INVALID, "The Customer Reference [{0}] is not a valid reference number, in the configuration file [{1}].\n\nIt is possible that the configuration file has been corrupted.\n\nUnable to determine your Customer Reference number.");

            Texts = dict;
        }
    }
}
