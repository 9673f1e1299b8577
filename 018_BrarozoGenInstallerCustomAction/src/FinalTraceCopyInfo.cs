/*
 * Carries the plan for the final trace copy from one call to the next.
 * TraceCopier.PrepareForFinalCopyTraceFilesToLogsDir fills in the source paths, existence flags
 * and target names, and ExecuteFinalTraceFileCopy later reads them to copy. The two calls share
 * state only through this object.
 */
using Brarozo.Logging.Web;

namespace Brarozo.GenInstaller.CustomAction
{
    public class FinalTraceCopyInfo : IFinalTraceCopyInfo
    {
        public bool IsOK { get; set; }
        public bool HasNotCopiedTraceYet { get; set; }
        public string StartTime { get; set; }
        public string StatusFileFormat { get; set; }
        public string ReleaseVersionText { get; set; }
        public bool HasLogsPath { get; set; }
        public string TraceLogsDir { get; set; }
        public string SrcTraceFile { get; set; }
        public bool HasSrcTraceFile { get; set; }
        public string SrcStatusFile { get; set; }
        public bool HasSrcStatusFile { get; set; }
        public string TargetFileNameOnly { get; set; }
        /// <summary>
        /// Single file that receives the status copy and then the appended trace extract; it is
        /// TraceLogsDir joined with TargetFileNameOnly.
        /// </summary>
        public string FullTargetFile { get; set; }
        public string SrcXmlConfigFile { get; set; }
        public bool HasSrcXmlConfigFile { get; set; }
        public string TargetXmlConfigFile { get; set; }

        public string CustRef { get; set; }
        public ApplicationTypeID AppId { get; set; }
        public string AppVersion { get; set; }
        public string InstallAttemptGuidTxt { get; set; }

    }
}
