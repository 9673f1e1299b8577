/*
 * Windows Installer custom action entry points for the Lanviria product variant. Each exported
 * action first sets the process-wide LanviriaGlobal.PRODUCT_KEY and only then runs its step. Three
 * actions take the key from the LANVIRIA_SUBTYPE_KEY session property; the rest read it from the
 * HKLM value CurrentInstallSubTypeKey. MapAllKnownDrives writes the session value into that
 * registry value and then reads it back through the registry wrapper, so it must succeed before
 * the registry-based actions can find a key. Most steps are handed on to the shared
 * GenInstaller.CustomAction.CA, and a few are local: drive mapping from a test-report XML file,
 * install and data directory defaults, and the Lanviria prepare step.
 */
#region Using statements

using System;
using System.ComponentModel.Composition.Hosting;
using System.Linq;
using System.Text;
using Brarozo.Generic;
using Brarozo.Generic.Common;
using Brarozo.Generic.Model;
using Brarozo.GenHealthCheck.Core.Extensions;
using Brarozo.GenInstaller.CustomAction.Framework;
using Brarozo.Lanviria;
using Brarozo.Lanviria.Detection;
using Brarozo.IfxLite;
using Microsoft.Deployment.WindowsInstaller;
using Microsoft.Win32;
using Brarozo.IfxLite.DiskDriveInfo;
using System.IO;
using System.Xml.Linq;
using Brarozo.Lanviria.Framework;
using RegistryEx = Brarozo.Lanviria.Framework.LocalRegEx;

#endregion

namespace Brarozo.GenInstaller.CustomAction.Lanviria
{
    /// <summary>
    /// Static holder for the exported actions. Each action takes the installer Session and returns
    /// the ActionResult that the installer uses to go on or stop. A Failure from the key-setting
    /// wrappers means the shared step never ran.
    /// </summary>
    public static
    class
    CA
    {
        /// <summary>
        /// A static constructor runs once per process, before any member of CA is first used, so
        /// both catalogs are added before any action body runs.
        /// </summary>
        static
        CA()
        {
            // DirectoryCatalog resolves "." against the process's current directory at the moment
            // this runs, so the matching DLLs must be there when CA is first touched.
            IocContainer.BespokeAssemblies.Add(new DirectoryCatalog(".", "Brarozo.Lanviria.Common.dll"));
            IocContainer.BespokeAssemblies.Add(new DirectoryCatalog(".", "Brarozo.GenInstaller.CustomAction.Lanviria.dll"));
        }

        /// <summary>
        /// The body is empty, but calling any static member of CA runs the static constructor
        /// first, so this call fixes the moment the two catalogs are registered.
        /// </summary>
        public static void Initialise()
        {
        }

        [CustomAction]
        public static ActionResult InitialiseTraceSettings(Session session)
        {
            // One of three actions that take the product key from the session instead of the
            // registry. The lambda ignores its sess argument and captures session, which is the
            // same object the wrapper passes in.
            return SetLanviriaProductKeyFromSessionAndExecuteCustomAction
            (
                session,
                "InitialiseTraceSettings",
                sess => GenInstaller.CustomAction.CA.InitialiseTraceSettings(session)
            );
        }

        [CustomAction]
        public static ActionResult SetFlavourAndSecure(Session session)
        {
            // Also session-based; the shared SetFlavourAndSecure runs only after PRODUCT_KEY holds
            // the LANVIRIA_SUBTYPE_KEY value.
            return SetLanviriaProductKeyFromSessionAndExecuteCustomAction
            (
                session,
                "SetFlavourAndSecure",
                sess => GenInstaller.CustomAction.CA.SetFlavourAndSecure(session)
            );
        }

        [CustomAction]
        public static ActionResult CheckPhoneHomeHQConnection(Session session)
        {
            // The last of the three session-based actions. Every action below reads the key from
            // the registry instead.
            return SetLanviriaProductKeyFromSessionAndExecuteCustomAction
            (
                session,
                "CheckPhoneHomeHQConnection",
                sess => GenInstaller.CustomAction.CA.CheckPhoneHomeHQConnection(session)
            );
        }

        [CustomAction]
        public static ActionResult RestoreOriginalTraceSetting(Session session)
        {
            // From here on, each wrapper reads PRODUCT_KEY from HKLM. If the registry read throws,
            // the user sees a fatal-exit message and the shared step is skipped.
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "RestoreOriginalTraceSetting",
                sess => GenInstaller.CustomAction.CA.RestoreOriginalTraceSetting(session)
            );
        }

        [CustomAction]
        public static ActionResult OnSilentInstall(Session session)
        {
            // Same registry-based pattern; the shared OnSilentInstall sees the key exactly as it
            // was last written to CurrentInstallSubTypeKey.
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "OnSilentInstall",
                sess => GenInstaller.CustomAction.CA.OnSilentInstall(session)
            );
        }

        [CustomAction]
        public static ActionResult PostInstall(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "PostInstall",
                sess => GenInstaller.CustomAction.CA.PostInstall(session)
            );
        }

        [CustomAction]
        public static ActionResult DumpVarsToTrace(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "DumpVarsToTrace",
                sess => GenInstaller.CustomAction.CA.DumpVarsToTrace(session)
            );
        }

        [CustomAction]
        public static ActionResult OnCancelPressed(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "OnCancelPressed",
                sess => GenInstaller.CustomAction.CA.OnCancelPressed(session)
            );
        }

        [CustomAction]
        public static ActionResult GetNextDialog(Session session)
        {
            // Dialog navigation actions use the same wrapper, so a failed registry read stops
            // navigation with Failure.
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "GetNextDialog",
                sess => GenInstaller.CustomAction.CA.GetNextDialog(session)
            );
        }

        [CustomAction]
        public static ActionResult GetPrevDialog(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "GetPrevDialog",
                sess => GenInstaller.CustomAction.CA.GetPrevDialog(session)
            );
        }

        [CustomAction]
        public static ActionResult CheckCustomerInfo(Session session)
        {
            // CheckCustomerInfo is passed its own name, which appears only in the failure message
            // if the key cannot be read.
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "CheckCustomerInfo",
                sess => GenInstaller.CustomAction.CA.CheckCustomerInfo(session)
            );
        }

        [CustomAction]
        public static ActionResult SimpleInstallDirCheck(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "SimpleInstallDirCheck",
                sess => GenInstaller.CustomAction.CA.SimpleInstallDirCheck(session)
            );
        }

        [CustomAction]
        public static ActionResult PreDialogActions(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "PreDialogActions",
                sess => GenInstaller.CustomAction.CA.PreDialogActions(session)
            );
        }

        [CustomAction]
        public static ActionResult SetUpSupportEnvironment(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "SetUpSupportEnvironment",
                sess => GenInstaller.CustomAction.CA.SetUpSupportEnvironment(session)
            );
        }

        [CustomAction]
        public static ActionResult EndOfUISequence(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "EndOfUISequence",
                sess => GenInstaller.CustomAction.CA.EndOfUISequence(session)
            );
        }

        [CustomAction]
        public static ActionResult DoRemoveActions(Session session)
        {
            // Remove actions also need the registry value, so it must still be readable at that
            // point in the sequence.
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "DoRemoveActions",
                sess => GenInstaller.CustomAction.CA.DoRemoveActions(session)
            );
        }

        [CustomAction]
        public static ActionResult StartOfExecution(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "StartOfExecution",
                sess => GenInstaller.CustomAction.CA.StartOfExecution(session)
            );
        }

        [CustomAction]
        public static ActionResult PrepareForInstallation(Session session)
        {
            // The function name passed here differs from the action name so that log and error
            // messages point at the Lanviria-specific step.
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "PrepareForInstallationLanviria",
                sess => PrepareForInstallationLanviria(session)
            );
        }

        [CustomAction]
        public static ActionResult RestoreInstallation(Session session)
        {
            // RestoreInstallation uses the same registry-based wrapper as the other
            // execution-phase steps.
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "RestoreInstallation",
                sess => GenInstaller.CustomAction.CA.RestoreInstallation(session)
            );
        }

        /// <summary>
        /// Shared wrapper for actions that run before the variant key has been stored in the
        /// registry. It sets the global product key from the LANVIRIA_SUBTYPE_KEY session property
        /// and runs the shared step only when that succeeds. On failure it shows a fatal-exit
        /// message, logs the details and returns Failure.
        /// </summary>
        static
        ActionResult
        SetLanviriaProductKeyFromSessionAndExecuteCustomAction
        (
            Session session,
            string functionName,
            Func<Session,ActionResult> customAction
        )
        {
            // result starts as Failure, so if the key assignment throws, the customAction check
            // further down is false and the shared step is never called.
            var result = ActionResult.Failure;

            try
            {
                // PRODUCT_KEY is a static shared by everything that runs later in this process.
                // The next action to run overwrites it again before its own step.
                LanviriaGlobal.PRODUCT_KEY = session["LANVIRIA_SUBTYPE_KEY"];
                result = ActionResult.Success;
            }
            catch(Exception ex)
            {
                var msgBuilder = new StringBuilder();
                // The message names both the calling action and the session property, so the log
                // shows which entry point failed and where it looked.
                msgBuilder.AppendFormat("Exception trapped attempting to set LanviriaGlobal.PRODUCT_KEY in [{0}] from Session variable [{1}]", functionName, "LANVIRIA_SUBTYPE_KEY")
                    .AppendLine()
                    .AppendLine(ex.ExceptionToDetailsString(true))
                    ;

                // The text goes into a single-field Record for session.Message with FatalExit, and
                // is also written with session.Log. The using block disposes the Record once both
                // calls are done.
                using (var izMsg = new Record(msgBuilder.ToString()))
                {
                    session.Message(InstallMessage.FatalExit, izMsg);
                    session.Log(msgBuilder.ToString());
                }
            }

            if (result == ActionResult.Success)
            {
                // The step's own result replaces Success, so the caller gets whatever the shared
                // implementation returned.
                result = customAction(session);
            }

            return result;
        }

        /// <summary>
        /// Registry counterpart of the session wrapper, with the same control flow. It reads
        /// CurrentInstallSubTypeKey under HKLM, which MapAllKnownDrives fills from the session. It
        /// shows a fatal-exit message and returns Failure if the read throws.
        /// </summary>
        static
        ActionResult
        SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
        (
            Session session,
            string functionName,
            Func<Session,ActionResult> customAction
        )
        {
            var result = ActionResult.Failure;
            // The hive object is kept in a variable so the catch block can name it through
            // ToHiveName in the message.
            var parentRegKey = RegistryEx.HKLM;

            try
            {
                // The full path, including the value name, is passed as one string. The same
                // literal appears in the message and in MapAllKnownDrives, so all three must
                // change together.
                LanviriaGlobal.PRODUCT_KEY = parentRegKey.GetRegistryValueString("Software\\BRAROZO Lanviria\\Lanviria\\CurrentInstallSubTypeKey");
                result = ActionResult.Success;
            }
            catch(Exception ex)
            {
                var msgBuilder = new StringBuilder();
                // The message joins the hive name and the path, giving the full registry location
                // that was being read.
                msgBuilder.AppendFormat("Exception trapped attempting to set LanviriaGlobal.PRODUCT_KEY in [{0}] from [{1}\\{2}]", functionName, parentRegKey.ToHiveName(true), "Software\\BRAROZO Lanviria\\Lanviria\\CurrentInstallSubTypeKey")
                    .AppendLine()
                    .AppendLine(ex.ExceptionToDetailsString(true));
                using (var izMsg = new Record(msgBuilder.ToString()))
                {
                    session.Message(InstallMessage.FatalExit, izMsg);
                    session.Log(msgBuilder.ToString());
                }
            }

            if (result == ActionResult.Success)
            {
                result = customAction(session);
            }

            return result;
        }

        /// <summary>
        /// Bridges the session value into the registry. It first copies LANVIRIA_SUBTYPE_KEY to
        /// HKLM CurrentInstallSubTypeKey, then runs the config-file drive mapping through the
        /// registry-based wrapper. That wrapper reads back the value just written, so the write
        /// must come first.
        /// </summary>
        [CustomAction]
        public static ActionResult MapAllKnownDrives(Session session)
        {
            ActionResult retVal = ActionResult.Failure;
            // The placeholder stays in the failure message if the session read itself threw, which
            // tells that case apart from a failed registry write.
            var productKeyVal = "<not fetched>";
            var parentRegKey = RegistryEx.HKLM;

            try
            {
                productKeyVal = session["LANVIRIA_SUBTYPE_KEY"];
                // The session value is written as it is, whatever it holds. Later registry-based
                // actions use this stored copy.
                RegistryEx.SetRegistryValue(parentRegKey, "Software\\BRAROZO Lanviria\\Lanviria\\CurrentInstallSubTypeKey", productKeyVal, true);
                retVal = ActionResult.Success;
            }
            catch (Exception ex)
            {
                var msgBuilder = new StringBuilder();
                msgBuilder.AppendFormat("Exception trapped attempting to set Registry Key [{0}\\{1}] to value [{2}] in session variable [{3}] in wrapper for MapAllKnownDrives",
                        parentRegKey.ToHiveName(true), "Software\\BRAROZO Lanviria\\Lanviria\\CurrentInstallSubTypeKey", productKeyVal, "LANVIRIA_SUBTYPE_KEY"
                    )
                    .AppendLine()
                    .AppendLine(ex.ExceptionToDetailsString(true))
                    ;

                using (var izMsg = new Record(msgBuilder.ToString()))
                {
                    session.Message(InstallMessage.FatalExit, izMsg);
                    session.Log(msgBuilder.ToString());
                }
            }

            if(retVal == ActionResult.Success)
            {
                // This runs only if the registry write succeeded. The function name given here is
                // the inner step's name, so a failure message points at the drive-mapping step.
                retVal = SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
                (
                    session,
                    "MapKnownDrivesFromConfigFile",
                    sess => MapKnownDrivesFromConfigFile(session)
                );
            }

            return retVal;
        }

        /// <summary>
        /// Maps network drives recorded in a test-report XML file. It finds the
        /// TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER test, cuts an embedded drive-list document out
        /// of its trace_log text, saves that to a temp file and loads it into KnownDrivesInfo. It
        /// then maps each drive marked as unmapped to its UNC alias. If the file or the test output
        /// cannot be found or read, it falls back to the shared standard-user mapping.
        /// </summary>
        internal static ActionResult MapKnownDrivesFromConfigFile(Session session)
        {
            return SafeAction.SafeCustomActionWithSessionVariables
            (
                session,
                "MapKnownDrivesFromConfigFile",
                "Maps all known drives that are in the PIHC configuration file",
                helper =>
                { 
                    // This flag records whether the config-file route reached its end. Both the
                    // normal path and the catch block check it to decide whether the fallback
                    // still has to run.
                    var mappedAllDrives = false;

                    try
                    {
                        // CONFIG_XML_FILE holds the full path of the report. An empty value or a
                        // missing file sends control straight to the fallback.
                        var configXmlFile = session["CONFIG_XML_FILE"];
                        helper.TraceMessage("Retrieved config file location [{0}] from session", configXmlFile);
                        if(!string.IsNullOrEmpty(configXmlFile) && File.Exists(configXmlFile))
                        {
                            helper.TraceMessage("Config file [{0}] exists - parsing file to retrieve drive list", configXmlFile);
                            // Both the test and trace_log lookups use this namespace, so elements
                            // with the same local name in any other namespace are not matched.
                            var testReportNamespace = (XNamespace)"http://brarozo.co.uk/common/test_report/v1.0";
                            var xmlFilePath = Path.GetDirectoryName(configXmlFile);
                            var xmlFileContent = File.ReadAllText(configXmlFile);
                            // The whole file is read into memory and parsed. Malformed XML throws
                            // here, and the catch block then logs it and tries the fallback.
                            var configFileDoc = XDocument.Parse(xmlFileContent);
                            helper.TraceMessage("Successfully parsed xml config file - now scanning for TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER test output");
                            // Only the first matching test element is used; later duplicates with
                            // the same id are ignored.
                            var mapKnownDrivesTestResult = configFileDoc
                                .Descendants(testReportNamespace + "test")
                                .Where(t => t.Attribute("id").Value == "TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER")
                                .FirstOrDefault();

                            if (mapKnownDrivesTestResult != null)
                            {
                                helper.LogMessage(InstallLogMsgType.Detail, "Successfully found TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER test output in config file xml");
                                // The first trace_log under that test is taken as the carrier of
                                // the drive list.
                                var traceLogXmlPayload = mapKnownDrivesTestResult
                                    .Descendants(testReportNamespace + "trace_log")
                                    .FirstOrDefault();

                                //Extract the list of discovered drives from the mapDrivesTestResult trace_log contents
                                var drivesTraceLogContent = traceLogXmlPayload.Value;
                                // The drive list is an XML document embedded as text inside the
                                // trace_log element, so it is cut out by position rather than read
                                // as child elements. If "<?xml version=" is absent, IndexOf
                                // returns -1 and Substring throws; that exception lands in the
                                // catch below, which logs it and runs the standard-user fallback.
                                var discoveredDrivesFirstPos = drivesTraceLogContent.IndexOf("<?xml version=", StringComparison.OrdinalIgnoreCase);
                                // The end index is the position just past the closing tag. For
                                // example, if "<?xml version=" starts at 10 and "</root>" at 120,
                                // the end is 127 and the Substring length is 117, covering
                                // characters 10 to 126.
                                var discoveredDrivesSecondPos = drivesTraceLogContent.IndexOf("</root>", StringComparison.OrdinalIgnoreCase) + 7; //7 = length of [</root>]
                                helper.TraceMessage("About to select drive list xml within test output: LeftPos = [{0}], RightPos = [{1}]", discoveredDrivesFirstPos, discoveredDrivesSecondPos);
                                var discoveredDrivesListXml = drivesTraceLogContent.Substring(discoveredDrivesFirstPos, discoveredDrivesSecondPos-discoveredDrivesFirstPos);
                                var discoveredDrivesStg = new StringBuilder();
                                discoveredDrivesStg.AppendLine("Drive list XML returned:")
                                    .AppendLine(discoveredDrivesListXml)
                                    ;
                                helper.TraceMessage(discoveredDrivesStg.ToString());

                                // The list is saved beside the config file because KnownDrivesInfo
                                // loads from a file path, not from a string.
                                var tmpDriveListPath = Path.Combine(xmlFilePath, "__tmpLocalDrive.xml");
                                helper.TraceMessage("Saving drive list xml to [{0}]", tmpDriveListPath);
                                tmpDriveListPath.SafeDeleteFileIfExists();
                                File.WriteAllText(tmpDriveListPath, discoveredDrivesListXml);
                                helper.TraceMessage("Successfully saved drive list xml to [{0}]", tmpDriveListPath);
                                helper.TraceMessage("Populating mapped drive list from xml file");
                                
                                var strdLister = new Brarozo.Generic.Common.StdDriveLister.KnownDrivesInfo();
                                // After this call, the UnmappedDrives collection holds the entries
                                // that the loop below tries to map.
                                strdLister.PopulateFromFile(tmpDriveListPath);
                                var unmappedDrivesCount = strdLister.UnmappedDrives.Count;
                                helper.TraceMessage("Populated mapped drive list from xml file - unmapped count = [{0}]", unmappedDrivesCount);
                                if (unmappedDrivesCount > 0)
                                {
                                    foreach (var missingDrive in strdLister.UnmappedDrives)
                                    {
                                        helper.TraceMessage("About to map drive [{0}] to UNC path [{1}]", missingDrive.DriveLetter, missingDrive.UncAlias);
                                        var mappingOutput = new StringBuilder();
                                        // MapDriveToUncPath returns true or false and writes
                                        // details into mappingOutput. That text is traced only
                                        // when the mapping fails.
                                        var mappingResult = DiskDriveHelperFactory.Helper.Mapper.MapDriveToUncPath(missingDrive.DriveLetter, missingDrive.UncAlias, mappingOutput);
                                        if (mappingResult)
                                        {
                                            helper.TraceMessage("Successfully mapped drive [{0}] to UNC path [{1}]", missingDrive.DriveLetter, missingDrive.UncAlias);
                                        }
                                        else
                                        {
                                            helper.TraceMessage("Failed to map drive [{0}] to UNC path [{1}]", missingDrive.DriveLetter, missingDrive.UncAlias);
                                            // Blank trace lines set the mapper's output apart from
                                            // the surrounding entries in the log.
                                            helper.TraceMessage("");
                                            helper.TraceMessage(mappingOutput.ToString());
                                            helper.TraceMessage("");
                                        }
                                    }
                                }
                                else
                                {
                                    //Nothing to do - no drives to map
                                }

                                // This is set even if individual mappings failed, because failures
                                // are only traced. The standard-user fallback therefore runs only
                                // when the config file or the test output could not be found or read.
                                mappedAllDrives = true;
                            }
                            else
                            {
                                helper.TraceMessage("Failed to find TEST_GEN_MAP_ALL_KNOWN_DRIVES_AS_INVOKER test output in config file xml");
                            }
                        }
                        else
                        {
                            helper.TraceMessage("Config file retrieved from session does not exist - unable to map drives");
                        }

                        // The flag is set to true before the fallback call. If
                        // MapAllKnownDrivesAsStandardUser throws, the catch block then sees true
                        // and does not call it a second time.
                        if(!mappedAllDrives)
                        {
                            mappedAllDrives = true;
                            GenInstaller.CustomAction.CA.MapAllKnownDrivesAsStandardUser(session);
                        }
                    }
                    catch (Exception ex)
                    {
                        var msgBuilder = new StringBuilder();
                        msgBuilder.AppendLine("Exception trapped in MapKnownDrivesFromConfigFile")
                            .AppendLine()
                            .AppendLine(ex.ExceptionToDetailsString(true))
                            ;
                        // Exceptions from parsing, cutting the text or mapping are logged as
                        // errors rather than thrown, so the action itself does not fail.
                        helper.LogMessage(InstallLogMsgType.Error, "{0}", msgBuilder.ToString());

                        if(!mappedAllDrives)
                        {
                            // The fallback only runs here if the config route did not finish. It
                            // has its own try so that a fallback failure is logged and does not
                            // escape the action.
                            try
                            {
                                GenInstaller.CustomAction.CA.MapAllKnownDrivesAsStandardUser(session);
                            }
                            catch (Exception fallbackEx)
                            {
                                helper.LogMessage(InstallLogMsgType.Error, "{0}", fallbackEx.ExceptionToDetailsString(true));
                            }
                        }
                    }

                    // Each path that reaches this line reports Success, so drive-mapping problems
                    // show up only in the log and never stop the install.
                    helper.Result = ActionResult.Success;
                }
            );
        }

        #region Set Installation Directories
        
        /// <summary>
        /// The name passed twice below lacks the "Only" suffix and is the one used in messages.
        /// This action and the data-directory one differ only in the third DirectoriesFromSession
        /// argument and in which session property they set.
        /// </summary>
        [CustomAction]
        public static ActionResult SetDefaultInstallDirForManualInstallOnly(Session session)
        {
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "SetDefaultInstallDirForManualInstall",
                sess => SafeAction.SafeCustomAction
                (
                    session,
                    "SetDefaultInstallDirForManualInstall",
                    "Set InstallDir For Manual Install",
                    helper =>
                    {
                        helper.TraceMessage("Set InstallDir For Manual Install");

                        // Fresh default settings and an empty DetectedStateInfo are made on each
                        // call. FindExistingInstallation fills detectedState in place, and the
                        // code reads the result from it afterwards.
                        var productSettings = LanviriaGlobal.DefaultSettings.GetDefaultSettings();
                        var detectedState = new DetectedStateInfo();
                        var installDir = helper["INSTALLDIR"];
                        var databaseDir = helper["DATABASEDIR"];
                        helper.TraceMessage("Read current INSTALLDIR = [{0}] & DATABASEDIR = [{1}] from session object", installDir, databaseDir);

                        // The current INSTALLDIR and DATABASEDIR values are handed to detection,
                        // so whatever the session already holds is part of its input.
                        var dirsFromSession = new DirectoriesFromSession(installDir, databaseDir, false);

                        LanviriaInstallDetectionHelper.FindExistingInstallation
                        (
                            helper,
                            productSettings,
                            detectedState,
                            dirsFromSession
                        );

                        // The 'as' cast gives null if the active directory is not
                        // Lanviria-specific, and the next line would then throw inside
                        // SafeCustomAction.
                        var activeDir = (detectedState.ActiveDirectory as ILanviriaInstallDirectoryInfo);
                        // INSTALLDIR is overwritten with the detected install directory, replacing
                        // the value read a few lines up.
                        helper.SetAndTraceSessionVariable("INSTALLDIR", activeDir.InstallDir);

                    }
                )
            );
        }

        [CustomAction]
        public static ActionResult SetDefaultDataDirForManualInstallOnly(Session session)
        {
            // Same flow as the install-directory action, but with true as the third
            // DirectoriesFromSession argument, and it writes DATABASEDIR instead.
            return SetLanviriaProductKeyFromRegistryAndExecuteCustomAction
            (
                session,
                "SetDefaultDataDirForManualInstallOnly",
                sess => SafeAction.SafeCustomAction
                (
                    session,
                    "SetDefaultDataDirForManualInstallOnly",
                    "Set DataDir For Manual Install",
                    helper =>
                    {
                        helper.TraceMessage("Set DataDir For Manual Install");

                        var productSettings = LanviriaGlobal.DefaultSettings.GetDefaultSettings();
                        var detectedState = new DetectedStateInfo();
                        var installDir = helper["INSTALLDIR"];
                        var databaseDir = helper["DATABASEDIR"];
                        helper.TraceMessage("Read current INSTALLDIR = [{0}] & DATABASEDIR = [{1}] from session object", installDir, databaseDir);
                        var dirsFromSession = new DirectoriesFromSession(installDir, databaseDir, true);

                        LanviriaInstallDetectionHelper.FindExistingInstallation
                        (
                            helper,
                            productSettings,
                            detectedState,
                            dirsFromSession
                        );

                        var activeDir = (detectedState.ActiveDirectory as ILanviriaInstallDirectoryInfo);
                        // Only DATABASEDIR is written here. INSTALLDIR keeps its session value,
                        // even though detection also produced an install directory.
                        helper.SetAndTraceSessionVariable("DATABASEDIR", activeDir.DataDir);
                    }
                )
            );
        }

        #endregion

        #region LanviRia-Specifics

        /// <summary>
        /// Lanviria variant of the prepare step. It detects any existing installation, aligns the
        /// company reference in the registry, records the install mode and version, and backs up
        /// the ini file. Each stage runs only while helper.CanContinue is true.
        /// </summary>
        public static ActionResult PrepareForInstallationLanviria(Session session)
        {
            // The inner name passed to SafeCustomAction is the shared step's name, while the
            // wrapper above logs the Lanviria-specific name.
            return SafeAction.SafeCustomAction
            (
                session,
                "PrepareForInstallation",
                "Orchestrates the setup",
                helper =>
                {
                    helper.TraceMessage("Read current install mode from InstallShield settings");
                    var installMode = helper.GetInstallModeFromSession();

                    // productSettings and detectedState are shared by every later stage. Detection
                    // must fill detectedState before the directory, mode and version values below
                    // can be read from it.
                    var productSettings = LanviriaGlobal.DefaultSettings.GetDefaultSettings();
                    var detectedState = new DetectedStateInfo();

                    // Each CanContinue check lets an earlier stage stop the rest. If detection
                    // clears it, no registry values, session directories or ini backup are
                    // written.
                    if (helper.CanContinue)
                    {
                        helper.TraceMessage("Read product settings");
                        var dirsFromSession = new DirectoriesFromSession(helper["INSTALLDIR"], helper["DATABASEDIR"], false);
                        LanviriaInstallDetectionHelper.FindExistingInstallation
                        (
                            helper,
                            productSettings,
                            detectedState,
                            dirsFromSession
                        );
                    }

                    if (helper.CanContinue)
                    {
                        // For an existing installation, the company reference comes from the user
                        // config file. It is written only when it is neither unregistered nor
                        // empty; otherwise the registry value is left as it is.
                        if (detectedState.DetectedState != DetectedState.New)
                        {
                            //Major Fudge - the [CompanyRef deep-rooted registry value] can be set to the /WRONG/ registered customer info in the registry and /NOT/
                            //be aligned with the [version specific] .ini file entry - hence it needs to be aligned
                            var configFileObject = helper.Model.UserConfigFile;
                            var bespokeCfg = configFileObject as IBespokeUserConfigFile;
                            // An empty string means "nothing to write", and the check on
                            // customerRef below depends on that.
                            var customerRef = string.Empty;

                            if (bespokeCfg != null)
                            {
                                helper.TraceMessage("UserConfigFile Cust Ref [{0}]", bespokeCfg.CustomerReference);
                                if (bespokeCfg.CustomerReference.IsCompanyRefUnregisteredOrEmpty())
                                {
                                    //Leave the companyref value alone
                                }
                                else
                                {
                                    customerRef = bespokeCfg.CustomerReference;
                                }
                            }

                            if (!string.IsNullOrEmpty(customerRef))
                            {
                                helper.TraceMessage("Trace Installer-Only Reg Keys");
                                // Diagnostic registry settings and rollback keys are traced before
                                // the write, so the log shows the state that the new value
                                // replaces.
                                helper.TraceMessage(helper.Reg.GetDiagnosticRegistrySettings());
                                helper.TraceMessage(helper.Model.RollbackKeys.ToString());

                                helper.SetAndTraceRegistryValueString("Z_Active\\Company Reference", customerRef, true);
                            }
                            else
                            {
                                helper.TraceMessage("Expected customer reference not found");
                            }
                        }

                        // A new install takes the reference from one of two places. A silent
                        // install reads it from the XML config loaded from the registry and checks
                        // it the same way as above. An interactive install uses the
                        // COMPANYREFERENCE session property.
                        if (detectedState.DetectedState == DetectedState.New)
                        {
                            if (helper.IsSilentInstall)
                            {
                                //SilentInstall
                                helper.LoadXmlConfigFromRegistry();

                                // If the loaded config has no valid information, nothing is
                                // written and nothing is traced for the company reference.
                                if (helper.Model.UserConfigFile.HasValidConfigInformation)
                                {
                                    var bespokeCfg = helper.Model.UserConfigFile as IBespokeUserConfigFile;

                                    if (bespokeCfg!=null && !bespokeCfg.CustomerReference.IsCompanyRefUnregisteredOrEmpty())
                                    {
                                        helper.SetAndTraceRegistryValueString("Z_Active\\Company Reference", bespokeCfg.CustomerReference, true);
                                    }
                                    else
                                    {
                                        helper.TraceMessage("Expected customer reference not found in configuration file");
                                    }
                                }
                            }
                            else
                            {
                                //Interactive Installation
                                var companyRef = helper["COMPANYREFERENCE"];

                                // The interactive value is written without the
                                // unregistered-or-empty check used in the other two branches, so
                                // an empty property is stored as it is.
                                helper.SetAndTraceRegistryValueString("Z_Active\\Company Reference", companyRef, true);
                            }
                        }

                        var detectedStateVb6ish = string.Empty;

                        // The detected state becomes the mode text stored in the registry. NEW
                        // gives "New"; EXISTING and MINOR_UPGRADE both give "MajorUpgrade"; any
                        // other state is stored under its own name unchanged.
                        switch (detectedState.DetectedState.Name)
                        {
                            case DetectedState.Names.NEW:
                                detectedStateVb6ish = "New";
                                break;

                            case DetectedState.Names.EXISTING:
                            case DetectedState.Names.MINOR_UPGRADE:
                                detectedStateVb6ish = "MajorUpgrade";
                                break;

                            default:
                                detectedStateVb6ish = detectedState.DetectedState.Name;
                                break;
                        }

                        // The session directories are replaced with the detected active directory,
                        // so later steps in this session work on the detected locations.
                        helper.SetAndTraceSessionVariable("INSTALLDIR", detectedState.ActiveDirectory.InstallDir);
                        helper.SetAndTraceSessionVariable("DATABASEDIR", (detectedState.ActiveDirectory as ILanviriaInstallDirectoryInfo).DataDir);
                        helper.SetAndTraceRegistryValueString("Installation Mode", detectedStateVb6ish, true);
                        // The version text comes from the active directory, as does the mode, so
                        // for a new install both describe the detected target.
                        helper.SetAndTraceRegistryValueString("Installed Version", detectedState.ActiveDirectory.CurrentVersionAsText, true);

                        helper.TraceMessage("Starting Installation...");

                        // Logging moves to the install directory only for states other than New,
                        // and only after the registry writes above.
                        if (detectedState.DetectedState != DetectedState.New)
                        {
                            helper.TraceMessage("Switching to running from installation directory");
                            helper.SwitchLoggingToInstallDirectory();
                        }

                        // The ini file's location is looked up at this point, just before the
                        // backup is made.
                        var iniLocation = Brarozo.Lanviria.Detection.LanviriaIniFileData.GetIniFileLocation(true);
                        // The backup description gives the ini file name, its path, the
                        // Logs\IniBackup subfolder and the install start time text from the method
                        // data.
                        var iniFile = new IniFileInfo(
                            "Lanviria Payroll.ini",
                            iniLocation.IniFilePath,
                            "Logs\\IniBackup",
                            helper.Model.MethodData.InstallStartTimeTxt);
                        // The backup is the last stage and runs only if every earlier stage left
                        // CanContinue true.
                        IniFileUtils.CreateIniFileBackup(helper, iniFile);
                    }
                }
            );            
        }

        #endregion
    }
}
