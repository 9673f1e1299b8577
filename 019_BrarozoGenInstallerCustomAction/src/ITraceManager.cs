/*
 * Manages tracing and user logging: trace, user log and status files, session and registry writes
 * paired with trace output, log start and termination blocks, and a diagnostic dump.
 */
using System;
using System.Text;
using Brarozo.IfxLite;
#pragma warning disable 1591

namespace Brarozo.GenInstaller.CustomAction
{
    public interface ITraceManager
    {
        bool CanWriteToTrace { get; }

        ISimpleFile TraceFile { get; }
        ISimpleFile UserLogFile { get; }
        IInstallerStatusFile StatusFile { get; }
        void ResetCurrentUserLogFile();

        string TraceSessionVariable(string sessionKey);

        string SetAndTraceSessionVariable(string sessionKey, string value);

        string TraceRegistryValueString(string regKey, string defaultValue = "");
        /// <summary>
        /// As in IRegHelper, canCreateIfMissing is true when omitted.
        /// </summary>
        void SetAndTraceRegistryValueString(string key, string value, bool canCreateIfMissing = true);
        void SetRegistryValueString(string key, string value, bool canCreateIfMissing = true);
        void SetAndTraceRawRegistryValue(string fullKeyPath, string value);
        void InitialiseTraceLogPath();
        void TerminateTracing();
        void WriteUserLogStartBlock();
        /// <summary>
        /// isInstallerAborting is false when omitted.
        /// </summary>
        void WriteUserLogTerminationBlock(bool isInstallerAborting=false);
        /// <summary>
        /// Because this is Lazy, the message box factory is created only when Value is first read.
        /// </summary>
        Lazy<IMsgBoxFactory> MsgBox { get; }
        void CopyStandardLogsFromSupportDir();
        void SwitchLoggingToInstallDirectory();
        StringBuilder DiagnosticDump();
    }
}
