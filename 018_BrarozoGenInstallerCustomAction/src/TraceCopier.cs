/*
 * Copies the status file, a slice of the trace log and the user XML config into a Trace folder
 * beside the user log, in two calls. PrepareForFinalCopyTraceFilesToLogsDir gathers paths,
 * existence flags and timestamped target names into a FinalTraceCopyInfo and copies nothing.
 * ExecuteFinalTraceFileCopy then copies from that object and sets HasRunFinalStageAlready, so a
 * later prepare skips the work. Target names take their stem from the status file name through
 * FindParts, and the trace slice is what was written since the recorded start time. Both calls
 * swallow every exception.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Brarozo.IfxLite;
using Brarozo.Logging.Web;
using Brarozo.GenInstaller.CustomAction.Model;

namespace Brarozo.GenInstaller.CustomAction
{
    public class TraceCopier 
        : ITraceCopyExecuter
    {


        /// <summary>
        /// Works out which status, trace and user xml config files are to be copied to the trace folder
        /// under the logs directory, and the names of the target files, which are built from components
        /// of the source status file.
        /// </summary>
        public IFinalTraceCopyInfo 
        PrepareForFinalCopyTraceFilesToLogsDir(
            IUniversalHelper helper)
        {
            // IsOK becomes true only after every step on the logs-path branch completes, so an
            // exception or either else branch leaves it false.
            FinalTraceCopyInfo info = new FinalTraceCopyInfo
            {
                IsOK = false
            };
            try
            {
                helper.TraceMessage("---> In Preparing to copy trace files to logs dir");

                // ExecuteFinalTraceFileCopy sets this helper flag after a copy, so a second
                // prepare finds nothing to do.
                info.HasNotCopiedTraceYet = !helper.HasRunFinalStageAlready;
                if (info.HasNotCopiedTraceYet)
                {
                    helper.TraceMessage("Have confirmed has not copied trace files already");

                    // Kept as the raw registry string and parsed only at copy time. There a
                    // missing or malformed value makes DateTime.Parse throw after the status copy,
                    // which skips the trace and config steps and leaves the stage unmarked.
                    info.StartTime = helper.Reg.GetFromFullRegistryString(
                        AGlobal.TempReg.REGKEY_TEMP_LAST_START_TIME, false);

                    info.StatusFileFormat = helper.StatusFile.StatusFileFormat;

                    info.ReleaseVersionText = helper.Model.MethodData.ReleaseVersionTxt;

                    info.HasLogsPath = helper.UserLogFile.FileExists();
                    if (info.HasLogsPath)
                    {
                        // One timestamp is taken so the status or trace target and the XML config
                        // copy share the same yyyyMMdd_HHmmss stamp.
                        DateTime now = DateTime.Now;

                        info.TraceLogsDir = Path.Combine(
                            helper.UserLogFile.FileDirectory,
                            "Trace");
                        helper.TraceMessage("Resolving trace logs directory at [{0}]", info.TraceLogsDir);
                        if (!Directory.Exists(info.TraceLogsDir))
                        {
                            helper.TraceMessage("About to create trace logs directory at [{0}]", info.TraceLogsDir);
                            // Creating the folder here lets the copy step's Directory.Exists check
                            // pass.
                            Directory.CreateDirectory(info.TraceLogsDir);
                        }
                        info.SrcTraceFile = helper.TraceFile.FullPath;
                        info.HasSrcTraceFile = helper.TraceFile.FileExists();

                        // This may or may not have a result, depending on processing up to this point.

                        string srcStatusFile = 
                        helper.StatusFile.FindCurrentStatusFile();

                        if (!string.IsNullOrEmpty(srcStatusFile))
                        {
                            info.SrcStatusFile = srcStatusFile;
                            info.HasSrcStatusFile =
                                File.Exists(srcStatusFile);
                        }
                        else
                        {
                            info.SrcStatusFile = string.Empty;
                            info.HasSrcStatusFile = false;
                        }
                        // Stays empty when neither source exists; FullTargetFile is then just the
                        // folder path, and the copy step never writes to it because both flags are
                        // false.
                        info.TargetFileNameOnly = string.Empty;

                        // Example: release text 5.2 and status file Inst_Status_Failed.log give
                        // v5.2_<yyyyMMdd_HHmmss>_Inst_Trace_[Failed].txt; the status-only name
                        // differs only in NoTrace.
                        if (info.HasSrcStatusFile && info.HasSrcTraceFile)
                        {
                            info.TargetFileNameOnly = 
                                GetTraceAndStatusTargetFileName(
                                    info.ReleaseVersionText,
                                    now,
                                    info.SrcStatusFile);
                        }
                        else if (info.HasSrcStatusFile)
                        {
                            info.TargetFileNameOnly = 
                                GetStatusOnlyTargetFileName(
                                    info.ReleaseVersionText,
                                    now,
                                    info.SrcStatusFile);
                        }
                        else if (info.HasSrcTraceFile)
                        {
                            // With no status file there is no stem to take, so this name uses only
                            // the version and the time.
                            info.TargetFileNameOnly = 
                                string.Format(
                                    "v{0}_{1:yyyyMMdd_HHmmss}__Trace.txt",
                                    info.ReleaseVersionText,
                                    now);
                        }

                        info.FullTargetFile = Path.Combine(info.TraceLogsDir,
                            info.TargetFileNameOnly);
                        helper.TraceMessage("Target trace file name [{0}]", info.FullTargetFile);

                        // Now work out if we will copy the user xml config file across.
                        if (helper.Model.UserConfigFile.HasValidConfigInformation)
                        {
                            helper.TraceMessage("Reading user xml config file details.");

                            info.SrcXmlConfigFile = helper.Model.UserConfigFile.ConfigFilePath;
                        }
                        else
                        {
                            helper.TraceMessage("User xml config file not defined.");
                        }
                        // Needs both a configured path and an existing file; SrcXmlConfigFile
                        // stays null when the config has no valid information.
                        info.HasSrcXmlConfigFile =
                            !string.IsNullOrEmpty(info.SrcXmlConfigFile) &&
                            File.Exists(info.SrcXmlConfigFile);
                        if (info.HasSrcXmlConfigFile)
                        {
                            string copy = string.Format(
                                "v{0}_{1:yyyyMMdd_HHmmss}__XCfg.xml",
                                info.ReleaseVersionText,
                                now);

                            info.TargetXmlConfigFile = Path.Combine(info.TraceLogsDir, copy);
                            helper.TraceMessage("Target xml config file name [{0}]", info.TargetXmlConfigFile);
                        }

                        info.CustRef = PhoneHomeHelper.TrimOrDefault(
                            helper.Reg.GetRegistryValueString(
                                "Z_Active\\Company Reference", 
                                ""),
                            "NO_CUSTREF");

                        // Enum.Parse throws if the flavour hint returns a name that
                        // ApplicationTypeID lacks, and the catch below then leaves IsOK false.
                        info.AppId = (ApplicationTypeID)Enum.Parse(
                            typeof(ApplicationTypeID), helper.Model.FlavourHint.GetPhoneHomeAppId(helper));


                        info.AppVersion = helper.Model.MethodData.ReleaseVersionTxt;

                        info.InstallAttemptGuidTxt = helper.Model.MethodData.InstallAttemptGuidTxt;


                        info.IsOK = true;
                    }
                    else
                    {
                        helper.TraceMessage("The logs path is not defined.");
                    }
                }
                else
                {
                    helper.TraceMessage("Have trace files have already been copied?");
                }

                helper.TraceMessage("<--- Out Preparing to copy trace files to logs dir");
            }
            catch
            {
            }
            // Returned even after an exception, holding whatever fields were set before it.
            return info;
        }

        public void ExecuteFinalTraceFileCopy(
            IUniversalHelper helper,
            IFinalTraceCopyInfo info)
        {
            try
            {
                // All four conditions are checked again, so an info from a failed or repeated
                // prepare does nothing.
                if (info.HasNotCopiedTraceYet &&
                    info.HasLogsPath &&
                     !string.IsNullOrEmpty(info.TraceLogsDir) &&
                     Directory.Exists(info.TraceLogsDir))
                {
                    if (info.HasSrcStatusFile)
                    {
                        // File.Copy without overwrite throws if the target already exists; the
                        // status copy goes first so the trace extract is appended after it in the
                        // same file.
                        File.Copy(info.SrcStatusFile, info.FullTargetFile);
                    }

                    if (info.HasSrcTraceFile)
                    {
                        // Example: a recorded start of 10:15:30 lets lines stamped 10:15:29 or
                        // later qualify, so one second before the start is included.
                        DateTime startTime = DateTime.Parse(info.StartTime).AddSeconds(-1);
                        var data = ExtractTraceFile(
                            info.SrcTraceFile,
                            startTime);
                        if (data.Count > 0)
                        {
                            // AppendAllLines creates the target when no status file was copied, so
                            // a trace-only run still produces one file.
                            File.AppendAllLines(info.FullTargetFile, data);
                        }
                    }

                    if (info.HasSrcXmlConfigFile)
                    {
                        File.Copy(info.SrcXmlConfigFile, info.TargetXmlConfigFile);

                        try
                        {
                            // The source config is removed only after its copy succeeds; a failed
                            // delete is ignored so the stage is still marked as done.
                            File.Delete(info.SrcXmlConfigFile);
                        }
                        catch
                        {
                        }
                    }

                    // Set last, so an exception in any copy above leaves the stage unmarked.
                    helper.HasRunFinalStageAlready = true;
                }
            }
            catch
            {
            }
        }



        public static string GetStatusOnlyTargetFileName(
            string releaseVersion,
            DateTime now,
            string srcStatusFile)
        {
            string statPart;
            string stemPart = FindParts(srcStatusFile, out statPart);

            string copy = string.Format(
                "v{0}_{1:yyyyMMdd_HHmmss}_{2}_NoTrace_[{3}].txt",
                releaseVersion, now, stemPart, statPart);

            return copy;
        }

        public static string GetTraceAndStatusTargetFileName(
            string releaseVersion,
            DateTime now,
            string srcStatusFile)
        {
            string statPart;
            string stemPart = FindParts(srcStatusFile, out statPart);

            string copy = string.Format(
                "v{0}_{1:yyyyMMdd_HHmmss}_{2}_Trace_[{3}].txt",
                releaseVersion, now, stemPart, statPart);

            return copy;
        }

        public static string GetTraceOnlyTargetFileName(
            string releaseVersion,
            DateTime now,
            string srcStatusFile)
        {
            string statPart;
            string stemPart = FindParts(srcStatusFile, out statPart);

            string copy = string.Format(
                "v{0}_{1:yyyyMMdd_HHmmss}_{2}_Trace.txt",
                releaseVersion, now, stemPart);

            return copy;
        }



        /// <summary>
        /// Example: for Inst_Status_Failed.log the stem is Inst, and the text after the 8-character
        /// _Status_ marker, Failed.log, goes to LeftOf('.'). A name without _Status_ gives IndexOf
        /// -1, and Substring(0, -1) then throws.
        /// </summary>
        private static string FindParts(string srcStatusFile, out string statusPart)
        {
            string fn = Path.GetFileName(srcStatusFile);
            int posStatus = fn.IndexOf("_Status_");
            statusPart = fn.Substring(posStatus + 8).LeftOf('.');
            string versionPart = fn.Substring(0, posStatus);
            return versionPart;
        }




        /// <summary>
        /// Returns the lines from the first one stamped at or after startTime to the end of the
        /// file, wrapped in start and end banners. If no stamped line qualifies, the list is empty.
        /// Unstamped lines after the start are kept, and every line before it is dropped.
        /// </summary>
        public static List<string> ExtractTraceFile(
            string srcTraceFile,
            DateTime startTime)
        {
            bool start = false;

            var dest = new List<string>();
            var data = File.ReadAllLines(srcTraceFile);
            for (int i=0;i<data.Length;i++)
            {
                string row = data[i];

                DateTime? actionTime = ReadActionTime(row);
                if (actionTime != null)
                {
                    // Once started, later timestamps are not compared again, so a line with an
                    // earlier time after the start is still kept.
                    if (!start && actionTime >= startTime)
                    {
                        start = true;

                        dest.Add(string.Empty);
                        dest.Add(string.Empty);
                        dest.Add(string.Empty);
                        dest.Add("[TRACE START]=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=");
                        // i+1 turns the zero-based index into a one-based line number.
                        dest.Add(string.Format("Trace file extract starting at line #{0} of '{1}'", i+1, srcTraceFile));
                        dest.Add("[TRACE START]=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=");
                        dest.Add(string.Empty);
                    }
                }
                if (start)
                {
                    dest.Add(row);
                }
            }
            if (start)
            {
                dest.Add(string.Empty);
                dest.Add("[TRACE END]=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=");
                dest.Add(string.Format("Trace file extract finishing at line #{0} of '{1}'", data.Length, srcTraceFile));
                dest.Add("[TRACE END]=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=");
                dest.Add(string.Empty);
            }
            return dest;
        }




        /// <summary>
        /// Matches only a yyyy-MM-dd HH:mm:ss stamp at the start of a line; it is compiled because
        /// it runs on every trace line.
        /// </summary>
        internal static Regex TRACE_LINE_PATTERN = 
            new Regex( @"^\d{4}-\d{2}-\d{2}\s\d{2}\:\d{2}\:\d{2}", 
                          RegexOptions.IgnoreCase | 
                          RegexOptions.Compiled | 
                          RegexOptions.Singleline);



        public static DateTime? 
        ReadActionTime(string line)
        {
            DateTime? dt = null;
            
            // 2014-05-22 17:13:58 Install Diagnostics Tracing started.-----
            Match m = TRACE_LINE_PATTERN.Match(line);
            // The matched stamp goes to DateTime.Parse with the current culture; a line that fits
            // the pattern but holds impossible values, such as month 13, throws.
            if (m.Success)
            {
                // 2014-05-22 17:13:58
                dt = DateTime.Parse(m.Value);
            }
            return dt;
        }
    }
}
