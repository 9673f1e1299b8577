/*
 * Sends installer status reports to a remote logging web service through the upload API from
 * UploadFactory. TransmitInstallerStatus builds an environment summary and, when it can, the raw
 * configuration XML. For each one it writes the category and contents into registry values under
 * Z_Active and then calls PhoneHome, which reads those two values back. The registry is therefore
 * the channel between the two methods, and the values must be written before each call. Every
 * upload is gated by CanContactPhoneHomeHQ and a liveness check on the service, and
 * PhoneHomeFireAndForget offers the same gated upload with every exception swallowed.
 */
using System;
using System.ComponentModel.Composition;
using System.Linq;
using System.Text;
using Brarozo.IfxLite;
using RegistryEx = Brarozo.Lanviria.Framework.LocalRegEx;
using Brarozo.Logging.Web;
using Brarozo.Logging.Web.Upload;
using Microsoft.Deployment.WindowsInstaller;
using Brarozo.GenInstaller.CustomAction.Core;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    /// <summary>
    /// Exported to MEF as a shared part, so one instance, and with it one lock, serves every
    /// importer in the same container.
    /// </summary>
    [Export(typeof(IPhoneHomeHelper))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    internal class PhoneHomeHelper : IPhoneHomeHelper
    {
        /// <summary>
        /// Must be set before any instance member runs; every registry read, trace, log call and
        /// model lookup here goes through it.
        /// </summary>
        public IUniversalHelper Helper { get; set; }
        /// <summary>
        /// Kept in the registry rather than a field, so PhoneHome uploads whatever was last written
        /// here; a missing value reads as an empty string.
        /// </summary>
        public string PhoneHomeCategory
        {
            get
            {
                return Helper.Reg.GetRegistryValueString(
                            "Z_Active\\PHONE HOME CATEGORY", string.Empty);
            }
            set
            {
                Helper.Reg.SetRegistryValueString("Z_Active\\PHONE HOME CATEGORY", value, true);
            }
        }

        /// <summary>
        /// Holds the text PhoneHome uploads; configuration XML is stored with each double quote
        /// replaced by [%22], and PhoneHome reverses that only for the Configuration File category.
        /// </summary>
        public string PhoneHomeContents
        {
            get
            {
                return Helper.Reg.GetRegistryValueString(
                   "Z_Active\\PHONE HOME CONTENTS", string.Empty);
            }
            set
            {
                Helper.Reg.SetRegistryValueString("Z_Active\\PHONE HOME CONTENTS", value, true);
            }
        }
        /// <summary>
        /// Serialises whole TransmitInstallerStatus runs so two callers cannot interleave writes to
        /// the shared category and contents values; PhoneHome itself takes no lock.
        /// </summary>
        private object _phoneHomePadlock = new object();

        /// <summary>
        /// Makes up to three PhoneHome calls in order: one with the category and contents already
        /// stored before this method writes anything, then the environment summary, then the
        /// configuration file; each result overwrites Helper.Result.
        /// </summary>
        public void TransmitInstallerStatus()
        {
            lock (_phoneHomePadlock)
            {
                Helper.TraceMessage("--> In TransmitInstallerStatus");
                Helper.Result = PhoneHome();
                var md = Helper.Model.MethodData;
                var installedVersion = Helper.Reg.GetRegistryString("Installed Version");
                var installMode = Helper.Reg.GetRegistryString("Installation Mode");
                var configFileLoadState = Helper.Reg.GetRegistryString("Config Load State");
                Helper.TraceMessage("OS                         = [{0}]", md.FullOSName);
                Helper.TraceMessage("IPAddress                  = [{0}]", md.IPAddress);
                Helper.TraceMessage("Installed Version          = [{0}]", installedVersion);
                Helper.TraceMessage("Internal Build Number      = [{0}]", Helper.Model.MethodData.InternalBuildNumberTxt);
                // Builds one comma separated line; the SQL version slot is always the literal
                // NO_SQLSVR, and Tests reads HaveResults or Skipped from the config file's test
                // report flag.
                var sb = new System.Text.StringBuilder();
                sb.AppendFormat("SQL version {0}, ", "NO_SQLSVR")
                    .AppendFormat("Computer name {0}, ", md.ComputerName)
                    .AppendFormat("Installation Mode {0}, ", installMode)
                    .AppendFormat("Build Information {0}, ", md.ReleaseLabelTxt)
                    .AppendFormat("InternalBuildNo {0}, ", Helper.Model.MethodData.InternalBuildNumberTxt)
                    .AppendFormat("OS {0}, ", md.FullOSName)
                    .AppendFormat("Installed Version {0}, ", installedVersion)
                    .AppendFormat("IP Address {0}, ", md.IPAddress)
                    .AppendFormat("Tests {0},", Helper.Model.UserConfigFile.HasTestsReport ? "HaveResults" : "Skipped")
                    .AppendFormat("ConfigLoad [{0}], ", configFileLoadState);
                // Both values are written before PhoneHome because PhoneHome reads them back from
                // the registry rather than taking arguments.
                PhoneHomeContents = sb.ToString();
                PhoneHomeCategory = "Environment";
                Helper.Result = PhoneHome();
                // The configuration upload is attempted only if Helper.CanContinue holds after the
                // environment upload.
                if (Helper.CanContinue)
                {
                    if (Helper.Model.UserConfigFile.HasValidConfigInformation)
                    {
                        // Quotes are swapped before the XML goes into the registry; for example
                        // b="1" is stored as b=[%22]1[%22] and turned back into b="1" inside
                        // PhoneHome.
                        PhoneHomeContents = Helper.Model.UserConfigFile.ToRawXml().Replace("\"", "[%22]");
                        PhoneHomeCategory = "Configuration File";
                        Helper.Result = PhoneHome();
                    }
                    else
                    {
                        Helper.TraceMessage("No config file available...Skipping phone home attempt");
                    }
                }
                Helper.TraceMessage("<-- Out TransmitInstallerStatus");
            }
        }

        /// <summary>
        /// Returns Success unless an exception reaches the outer catch, for example from
        /// GetPhoneHomeAPI or from parsing the application id. A failed liveness check, a
        /// non-matching error code or a send exception is only logged and still yields Success, as
        /// does a skipped upload.
        /// </summary>
        public ActionResult PhoneHome()
        {
            Helper.TraceMessage("--> In PhoneHome");
            var result = ActionResult.Success;
            // Starts true and is cleared only when the service returns 39, so the closing trace
            // reports warnings for every Success result where no upload was confirmed.
            var succeededOnRetry = true;

            if (Helper != null)
            {
                if (CanContactPhoneHomeHQ())
                {
                    try
                    {
                        var category = PhoneHomeCategory;
                        var contents = PhoneHomeContents;
                        // Exact, case-sensitive match; only this category has its [%22] markers
                        // turned back into quotes and its contents kept out of the logged summary.
                        var isConfigFileLog = category.Equals("Configuration File");
                        var phoneHomeApi = UploadFactory.GetPhoneHomeAPI();
                        var baseUriSvcIsAlive = false;
                        // A thrown liveness check is logged and treated as not alive, which skips
                        // the send without changing the result.
                        try
                        {
                            baseUriSvcIsAlive = phoneHomeApi.IsWebServiceAlive();
                        }
                        catch (Exception testException)
                        {
                            Helper.LogMessage(InstallLogMsgType.Error,
                                "PhoneHome - Failed to determine if BRAROZO HQ Logging Web Service (BrarozoLoggingWebService_v2) is alive.");
                            Helper.LogMessage(InstallLogMsgType.Error, "PhoneHome - {0}", testException.ExceptionToExpandedDetails(true));
                        }
                        if (baseUriSvcIsAlive)
                        {
                            Helper.TraceMessage("In PhoneHome...Read Customer Reference from registry [{0}]",
                                RegistryEx.GetFullKey("Z_Active\\Company Reference"));
                            var tracedCustRef = Helper.TraceRegistryValueString("Z_Active\\Company Reference", string.Empty);
                            Helper.TraceMessage("In PhoneHome...Have read Customer Reference from registry [{0}]", tracedCustRef);

                            // A blank or missing company reference is sent as NO_CUSTREF; category
                            // and contents fall back to ? in the same way.
                            var custRef = TrimOrDefault(
                                Helper.Reg.GetRegistryValueString("Z_Active\\Company Reference", string.Empty),
                                "NO_CUSTREF");
                            var cat = TrimOrDefault(category, "?");
                            var cont = TrimOrDefault(contents, "?");
                            if (isConfigFileLog)
                            {
                                cont = cont.Replace("[%22]", "\"");
                            }
                            // Enum.Parse throws when the flavour's id string cannot be parsed as
                            // an ApplicationTypeID, which lands in the outer catch and turns the
                            // result into an error.
                            var appId = (ApplicationTypeID)Enum.Parse(typeof(ApplicationTypeID), Helper.Model.FlavourHint.GetPhoneHomeAppId(Helper));
                            var appVersion = Helper.Model.MethodData.ReleaseVersionTxt;
                            var installAttemptGuidTxt = Helper.Model.MethodData.InstallAttemptGuidTxt;
                            var uploadSummary = new System.Text.StringBuilder();
                            if (!isConfigFileLog)
                            {
                                uploadSummary.AppendFormat(
                                    "AppId=[{0}] CustRef=[{1}] Version=[{2}] Category=[{3}] Contents=[{4}]"
                                    , appId, custRef, appVersion, cat, cont);
                            }
                            else
                            {
                                uploadSummary.Append("Contents => [xml config file]");
                            }
                            try
                            {
                                var errorCode = phoneHomeApi.SendLogToWebService(custRef, cat, cont, appId, appVersion,installAttemptGuidTxt);

                                // Only an error code of exactly 39 counts as a successful upload;
                                // any other value is logged together with the code and the
                                // summary.
                                if (errorCode == 39) // success (yes this is correct)
                                {
                                    Helper.LogMessage(InstallLogMsgType.Information,"Transmit home transmitted successfully: {0}", uploadSummary);
                                    succeededOnRetry = false;
                                }
                                else
                                {
                                    Helper.LogMessage(InstallLogMsgType.Error,"Transmit home failed: ErrorCode=[{0}] for args {1} ", errorCode,
                                        uploadSummary);
                                }
                            }
                            catch (Exception e2)
                            {
                                Helper.LogMessage(InstallLogMsgType.Error,
                                    "PhoneHome - Failed to send log data to BRAROZO HQ Logging Web Service (BrarozoLoggingWebService_v2).");
                                Helper.LogMessage(InstallLogMsgType.Error, "PhoneHome - {0}", e2.ExceptionToExpandedDetails(true));
                            }
                        }
                    }
                    catch (Exception e1)
                    {
                        result = Helper.LogError(e1, "Failed to transmit back to BRAROZO HQ");
                    }
                    if ((result == ActionResult.Success) && succeededOnRetry)
                    {
                        Helper.TraceMessage("<-- Out PhoneHome (Result = Succeeded with warnings)");
                    }
                    else
                    {
                        Helper.TraceMessage("<-- Out PhoneHome (Result = {0})", result);
                    }
                }
                else
                {
                    // Reached when the phone-home flag is missing or holds anything other than Yes
                    // or Not Tested; the result stays Success.
                    Helper.TraceMessage("<-- Out PhoneHome (Result = Skipped transmit of data back to BRAROZO HQ due to previously detected comms issue)");
                }
            }
            return result;
        }

        /// <summary>
        /// Null or whitespace-only input yields the default; other input is trimmed, so "  X1 "
        /// gives "X1" and "   " gives the default.
        /// </summary>
        internal static string TrimOrDefault(string item, string defaultValue)
        {
            return (String.IsNullOrWhiteSpace(item) ? defaultValue : item).Trim();
        }

        /// <summary>
        /// Reads the phone-home flag from the temp registry area in the default hive. A missing
        /// value gives false, and only the exact, case-sensitive strings Yes and Not Tested give
        /// true. InitialiseTempAreaFlags seeds the flag with Not Tested, so sending is allowed from
        /// the start.
        /// </summary>
        internal static bool CanContactPhoneHomeHQ()
        {
            var can = false;
            var hive = UniversalHelper.DefaultRegistryHive.ToHive();
            if (RegistryEx.DoesRegistryValueExist(hive, AGlobal.TempReg.REGKEY_TEMP_CAN_CONNECT_TO_PHONE_HOME_HQ))
            {
                var test = RegistryEx.GetRegistryValueString(hive, AGlobal.TempReg.REGKEY_TEMP_CAN_CONNECT_TO_PHONE_HOME_HQ);
                can = String.Equals(test, "Yes") ||
                      String.Equals(test, "Not Tested");
            }
            return can;
        }

        /// <summary>
        /// Uses the same gate, liveness check and send as PhoneHome, but with caller-supplied
        /// values. It does no logging, returns no result and discards the service's error code, and
        /// every exception is caught so the caller never sees a failure.
        /// </summary>
        internal static void PhoneHomeFireAndForget(string custRef, string category, string content, ApplicationTypeID appId, string appVersion, string installAttemptGuidTxt)
        {
            try
            {
                if (CanContactPhoneHomeHQ())
                {
                    var phoneHomeApi = UploadFactory.GetPhoneHomeAPI();
                    var baseUriSvcIsAlive = false;
                    try
                    {
                        baseUriSvcIsAlive = phoneHomeApi.IsWebServiceAlive();
                    }
                    catch
                    { /* eat this one */
                    }
                    if (baseUriSvcIsAlive)
                    {
                        try
                        {
                            var errorCode = phoneHomeApi.SendLogToWebService(custRef, category, content, appId, appVersion, installAttemptGuidTxt);
                        }
                        catch
                        { /* eat this one */
                        }
                    }
                }
            }
            catch
            { /* this function must NOT crash */
            }
        }
    }
}
