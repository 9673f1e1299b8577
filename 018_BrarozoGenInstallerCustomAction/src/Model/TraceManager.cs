/*
 * Keeps three outputs for an installer custom action: a trace file whose path lives in static
 * fields, a user log file and an installation status file. InitialiseTraceLogPath chooses those
 * paths at the start of a run. InitialiseLogsFromSession and InitialiseLogsFromRegistry rebuild
 * them from stored values later, and each falls back once to the other. A logged line passes
 * through LogMessage, which timestamps it, appends it to the user log when that file exists and
 * hands it to TraceMessage; TraceMessage writes the trace file and the session's internal log.
 * Errors and cancels become an AbortErrorInfo that is logged, shown as an HTML abort page,
 * reported through the phone-home helper and finally written to the status file.
 */
using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows;
using Brarozo.Generic;
using Brarozo.Generic.Common;
using Brarozo.GenInstaller.CustomAction.Framework;
using Brarozo.IfxLite;
using Brarozo.IfxLite.DiskDriveInfo;
using Microsoft.Deployment.WindowsInstaller;

namespace Brarozo.GenInstaller.CustomAction.Model
{
  /// <summary>
  /// One instance serves all three logging interfaces; the constructor must be given the model,
  /// status and registry helper, because almost every member reads them without a null check.
  /// </summary>
  public class TraceManager : ITraceManager, IInstallTraceLog, ISimpleTraceLog
  {
    #region ITraceManager Members

    /// <summary>
    /// Written twice in a row, after three blank lines, when InitialiseTraceLogPath succeeds, so
    /// each run is easy to find in a shared trace file.
    /// </summary>
    public const string TRACE_RUN_START = @"[TRACE START]=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=*=";
    /// <summary>
    /// Written twice by TerminateTracing to close the run that TRACE_RUN_START opened.
    /// </summary>
    public const string TRACE_RUN_END = @"[TRACE END]=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=+=";

    // Yes, ASCII Art lol
    public const string USER_LOG_START = @"-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-~-";
    /// <summary>
    /// Frames the block that WriteUserLogTerminationBlock writes, as USER_LOG_START frames the
    /// start block.
    /// </summary>
    public const string USER_LOG_END = @"->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->->-";

    /// <summary>
    /// Static, so it is shared by every instance; while DisplayMessageBoxOnInternalFailure holds it
    /// true, MsgBox hands out the real dialog factory even in a silent install.
    /// </summary>
    internal static bool IsInternalErrorInProgress = false;

    /// <summary>
    /// Loads into the shared Model.UserConfigFile and returns that same object, so every caller
    /// sees the most recent load whichever source it came from.
    /// </summary>
    internal IUserConfigFile LoadXmlConfigFromFile(string filePath)
    {
      Model.UserConfigFile.LoadUserConfigFromFile(filePath);
      return Model.UserConfigFile;
    }

    internal IUserConfigFile LoadXmlConfigFromRegistry()
    {
      Model.UserConfigFile.LoadUserConfigFromRegistry();
      return Model.UserConfigFile;
    }

    #endregion

    public TraceManager(ICommonModel model, ICurrentStatus status, IRegHelper regHelper)
    {
      Model = model;
      Current = status;
      Reg = regHelper;
    }

    internal ICommonModel Model { get; set; }

    internal ICurrentStatus Current { get; set; }

    internal IRegHelper Reg { get; set; }

    /// <summary>
    /// Filled from INSTALLER_TRACE_FILE by SafeLogToTraceFile, and only while it is empty;
    /// BuildErrorInfo reads it as the trace folder.
    /// </summary>
    internal static string INSTALLER_TRACE_DIR = string.Empty;

    /// <summary>
    /// Static trace path set by InitialiseTraceLogPath and by both InitialiseLogsFrom methods;
    /// SafeLogToTraceFile and BuildErrorInfo read it rather than TraceFile.
    /// </summary>
    internal static string INSTALLER_TRACE_FILE = string.Empty;

    /// <summary>
    /// Gates WriteToTrace only. It is set true once a trace path is known and set false by
    /// TerminateTracing; SafeLogToTraceFile ignores it.
    /// </summary>
    public bool CanWriteToTrace { get; set; }

    public ISimpleFile TraceFile { get; internal set; }

    public ISimpleFile UserLogFile { get; internal set; }

    public IInstallerStatusFile StatusFile { get; internal set; }


    /// <summary>
    /// Writes every name in DUMP_FULL_LINE on its own line, then the remaining COMMON_VARIABLES
    /// three to a row, then every name in DUMP_FULL_LINE2 on its own line, all as a single trace
    /// message.
    /// </summary>
    public void DumpVariables()
    {
      var allVariables = AGlobal.Sess.DUMP_FULL_LINE.Concat(AGlobal.Sess.DUMP_FULL_LINE2);
      // Except also drops duplicate names, so each remaining variable is printed once.
      var allMinus2 = AGlobal.Sess.COMMON_VARIABLES.Except(allVariables).ToList<string>();

      StringBuilder sb = new StringBuilder();

      sb.AppendLine().AppendLine();
      foreach (var variable in AGlobal.Sess.DUMP_FULL_LINE)
      {
        AddSessionItemToString(sb, variable, isFirstInLine: true, isLastInLine: true).AppendLine();
      }

      // Rows are built in steps of three: with 7 names the rows hold indexes 0–2, 3–5 and then 6
      // alone.
      for (int i = 0; i < allMinus2.Count; i += 3)
      {
        if (i < allMinus2.Count)
        {
          this.AddSessionItemToString(sb, allMinus2[i], isFirstInLine: true, isLastInLine: false);
        }

        if ((i + 1) < allMinus2.Count)
        {
          this.AddSessionItemToString(sb.Append(" | "), allMinus2[i + 1], isFirstInLine: false, isLastInLine: false);
        }

        if ((i + 2) < allMinus2.Count)
        {
          // The third entry is marked last in the row, so a long value there gets no extra break
          // before the AppendLine below.
          this.AddSessionItemToString(sb.Append(" | "), allMinus2[i + 2], isFirstInLine: false, isLastInLine: true);
        }

        sb.AppendLine();
      }

      foreach (var variable in AGlobal.Sess.DUMP_FULL_LINE2)
      {
        AddSessionItemToString(sb, variable, isFirstInLine: true, isLastInLine: true).AppendLine();
      }

      // TraceMessage treats its first argument as a format string and no arguments are passed, so
      // braces are doubled; a session value containing "{" would otherwise make string.Format
      // throw.
      string msg = sb.ToString().Replace("{", "{{").Replace("}", "}}");

      TraceMessage(msg);
    }

    /// <summary>
    /// A value of 50 or more characters is moved onto its own line: a break goes before it unless
    /// it starts the row and after it unless it ends the row.
    /// </summary>
    internal StringBuilder AddSessionItemToString(StringBuilder sb, string item, bool isFirstInLine = false, bool isLastInLine = false)
    {
      if (!isFirstInLine && this.Model.SessionHelper[item].Length >= 50)
      {
        sb.AppendLine();
      }

      // Left-aligns the entry in a 40-character column; longer entries are not cut, they only push
      // the " | " separator to the right.
      sb.AppendFormat("{0,-40}", $"Session[{item}] = [{this.Model.SessionHelper[item]}]");

      if (!isLastInLine && this.Model.SessionHelper[item].Length >= 50)
      {
        sb.AppendLine();
      }

      return sb;
    }

    /// <summary>
    /// Returns a multi-line snapshot of method, status, registry-key, test-switch and log-path
    /// values; LogMessage shows it when writing a log line fails. StatusFile, UserLogFile and
    /// TraceFile are dereferenced, so all three must already be set.
    /// </summary>
    public StringBuilder DiagnosticDump()
    {
      var sb = new StringBuilder();

      sb.AppendLine("InstallHelper Diagnostic Dump");
      sb.AppendSingleNullableValueLine("Method Name:               [{0}]", this.Model.MethodData.MethodName);
      sb.AppendSingleNullableValueLine("Result:                    [{0}]", Current.Result);
      sb.AppendSingleNullableValueLine("CanContinue:               [{0}]", Current.CanContinue);
      sb.AppendSingleNullableValueLine("MustUseRegistryOnly:       [{0}]", this.Model.MethodData.MustUseRegistryOnly);
      sb.AppendSingleNullableValueLine("MustNotUseRegistry (isSimpleCore): [{0}]", this.Model.MethodData.MustNotUseRegistry);
      // Flavour may be absent, in which case the line shows a null value rather than throwing.
      sb.AppendSingleNullableValueLine("Flavour:                   [{0}]", this.Model.Flavour != null ? this.Model.Flavour.BriefName : null);
      sb.AppendSingleNullableValueLine("Version Text:              [{0}]", this.Model.MethodData.ReleaseVersionTxt);
      sb.AppendSingleNullableValueLine("Major Version Text:        [{0}]", this.Model.MethodData.MajorVersionTxt);
      sb.AppendSingleNullableValueLine("Release Label Text:        [{0}]", this.Model.MethodData.ReleaseLabelTxt);
      sb.AppendSingleNullableValueLine("Start Time:                [{0}]", this.Model.MethodData.InstallStartTimeTxt);
      sb.AppendSingleNullableValueLine("Status File Format:        [{0}]", this.StatusFile.StatusFileFormat);
      sb.AppendSingleNullableValueLine("AbortDialogId:             [{0}]", Current.AbortDialogId);
      sb.AppendSingleNullableValueLine("Install GUID:              [{0}]", this.Model.MethodData.InstallAttemptGuidTxt);

      sb.AppendSingleNullableValueLine("AGlobal.REGKEY_INSTALLER:  [{0}]", AGlobal.Reg.REGKEY_INSTALLER);
      sb.AppendSingleNullableValueLine("RegKey_Installer_Old:      [{0}]", this.Model.RollbackKeys.RegKey_Installer_Old);
      sb.AppendSingleNullableValueLine("RegKey_Installer_Rollback: [{0}]", this.Model.RollbackKeys.RegKey_Installer_Rollback);
      sb.AppendSingleNullableValueLine("RegKey_Installer_Temp:     [{0}]", this.Model.RollbackKeys.RegKey_Installer_Temp);

      sb.AppendSingleNullableValueLine("TestSwitch:                [{0}]", this.Model.TestSwitches.TestSwitch);
      sb.AppendSingleNullableValueLine("TestAction:                [{0}]", this.Model.TestSwitches.TestAction);
      sb.AppendSingleNullableValueLine("TestExtra:                 [{0}]", this.Model.TestSwitches.TestExtra);
      sb.AppendSingleNullableValueLine("Is Normal Code:            [{0}]", this.Model.TestSwitches.IsNormalCode());

      sb.AppendSingleNullableValueLine("User Log File:             [{0}]", this.UserLogFile.FullPath);
      sb.AppendSingleNullableValueLine("Trace Log File:            [{0}]", this.TraceFile.FullPath);
      sb.AppendSingleNullableValueLine("Status Log File:           [{0}]", this.StatusFile.FullPath);
      sb.AppendSingleNullableValueLine("Timestamp:                 [{0}]", this.Model.MethodData.TimestampString);

      return sb;
    }

    /// <summary>
    /// Clears the two places the user log path is kept: the registry value that GetUserLogFile
    /// reads on its registry branch and the in-memory path that GetLogFilePath checks first.
    /// </summary>
    public void ResetCurrentUserLogFile()
    {
      Reg.SetRegistryValueString(@"Z_Active\Logs\Installer User Log File", string.Empty);
      UserLogFile.FullPath = string.Empty;
    }

    /// <summary>
    /// Gives the silent-mode mock factory only when no internal error is in progress and the
    /// install is both silent and has silent mode initialised; in every other case it gives the
    /// container-resolved factory.
    /// </summary>
    public System.Lazy<IMsgBoxFactory> MsgBox
    {
      get
      {
        System.Lazy<IMsgBoxFactory> msgBox = null;

        /*
         * Check and see if we are in silent mode
         * This will prevent message boxes from appearing
         */
        if (!IsInternalErrorInProgress)
        {
          if (this.Model.UnivHelper.IsSilentInstall && this.Model.UnivHelper.IsSilentModeInitialised)
          {
            msgBox = new System.Lazy<IMsgBoxFactory>(() => new MockMsgBoxFactory((ISimpleTraceLog)this.Model.UnivHelper));
          }
          else
          {
            msgBox = MsgBoxFactory;
          }
        }
        else
        {
          msgBox = MsgBoxFactory;
        }

        return msgBox;
      }
    }

    /// <summary>
    /// Each access builds a new Lazy, so callers that read Value at once resolve IMsgBoxFactory
    /// from IocContainer every time; the Lazy only puts off resolution until Value is read.
    /// </summary>
    static internal Lazy<IMsgBoxFactory> MsgBoxFactory
    {
      get
      {
        return new Lazy<IMsgBoxFactory>(() => IocContainer.Resolve<IMsgBoxFactory>());
      }
    }

    /// <summary>
    /// Like MsgBoxFactory, each access resolves a new IPhoneHomeHelper when Value is read.
    /// </summary>
    static internal Lazy<IPhoneHomeHelper> PhoneHomeHelper
    {
      get
      {
        return new Lazy<IPhoneHomeHelper>(() => IocContainer.Resolve<IPhoneHomeHelper>());
      }
    }

    /// <summary>
    /// Writes user log start block. 
    /// </summary>
    public void WriteUserLogStartBlock()
    {
      // The block goes through WriteRawTextToLog, so it reaches the user log, if that file exists
      // or can be created, and the trace file.
      var methodData = this.Model.MethodData;

      StringBuilder contents = new StringBuilder();
      contents
        .AppendLine(USER_LOG_START)
        .AppendLine(USER_LOG_START)
        .AppendFormat("-~- Starting installation at {0:yyyy-MM-dd HH:mm:ss.fff}", methodData.InstallStartTimeTxt)
        .AppendLine()
        .AppendFormat("-~- Product Name: {0}", methodData.InstallerProductName)
        .AppendLine()
        .AppendFormat("-~- Major version: {0}", methodData.MajorVersionTxt)
        .AppendLine()
        .AppendFormat("-~- Label: {0}", methodData.ReleaseLabelTxt)
        .AppendLine()
        .AppendFormat("-~- Internal: {0}", methodData.InternalBuildNumberTxt)
        .AppendLine()
        .AppendLine("-~-")
        .AppendFormat("-~- Run ID: {0}", methodData.InstallAttemptGuidTxt)
        .AppendLine()
        .AppendLine(USER_LOG_START)
        .Append(USER_LOG_START);

      WriteRawTextToLog(contents);
    }

    /// <summary>
    /// Writes user log close block.
    /// </summary>
    public void WriteUserLogTerminationBlock(bool isInstallerAborting = false)
    {
      // The end time is taken here, and the duration line is added only if the stored start text
      // parses as a date.
      var methodData = this.Model.MethodData;

      DateTime end = DateTime.Now;
      DateTime start;
      // When parsing fails, start stays default and r is false, which skips the duration block
      // further down.
      var r = DateTime.TryParse(methodData.InstallStartTimeTxt, out start);

      StringBuilder contents = new StringBuilder();
      contents
        .AppendLine(USER_LOG_END)
        .AppendLine(USER_LOG_END)
        .AppendFormat("->- Exiting installation at {0:yyyy-MM-dd HH:mm:ss.fff}", end)
        .AppendLine()
        .AppendFormat("->- Product Name: {0}", methodData.InstallerProductName)
        .AppendLine()
        .AppendFormat("->- Major version: {0}", methodData.MajorVersionTxt)
        .AppendLine()
        .AppendFormat("->- Label: {0}", methodData.ReleaseLabelTxt)
        .AppendLine()
        .AppendFormat("->- Internal: {0}", methodData.InternalBuildNumberTxt)
        .AppendLine();

      if (!isInstallerAborting)
      {
        // Reads Result from UnivHelper cast to ICurrentStatus, not from the Current property.
        contents.AppendFormat("->- Status: {0}", ((ICurrentStatus)this.Model.UnivHelper).Result.ToDescription())
          .AppendLine();
      }
      else
      {
        contents.AppendLine("->- Status: Installation Aborted");
      }

      // The Run ID line ends with its own newline. On the duration path a bare "->-" line follows
      // it.
      contents.AppendLine("->-")
        .AppendFormat("->- Run ID: {0}", methodData.InstallAttemptGuidTxt)
        .AppendLine();

      if (r)
      {
        // Example: a start of 10:00:00 and an end of 10:05:30 give a 5 min 30 s TimeSpan, which
        // ToTimeSpanInWords_ShortForm turns into words.
        var duration = end - start;
        contents.AppendLine("->-")
          .AppendFormat("->- Duration: {0}", duration.ToTimeSpanInWords_ShortForm(true, true))
          .AppendLine();
      }

      contents.AppendLine(USER_LOG_END)
        .AppendLine(USER_LOG_END)
        .AppendLine()
        .AppendLine();

      WriteRawTextToLog(contents);
    }

    /// <summary>
    /// Builds new status, trace and user-log file objects, then gives paths to the first two. It
    /// uses the session's diverted trace path when one is set, and otherwise a default drive. On
    /// success it stores the paths in the session and the static field, turns tracing on and writes
    /// the run's start block.
    /// </summary>
    public void InitialiseTraceLogPath()
    {
      var statusFileFormat = this.Model.FlavourHint.GetStatusFileFormat(this.Model.UnivHelper);

      InstallerStatusFile mStatusFile = new InstallerStatusFile
      {
        StatusFileFormat = statusFileFormat
      };

      // Only the trace file name comes from LoggingPrefix; the user log below gets its name from
      // FlavourType but no path here, and GetLogFilePath resolves that later.
      SimpleFile mTraceFile = new SimpleFile($"{this.Model.FlavourHint.LoggingPrefix}_Trace.txt");

      SimpleFile mUserLogFile = new SimpleFile($"{this.Model.Flavour.FlavourType}_Log.txt");

      // The new objects are assigned before their paths are decided; both branches below then set
      // FullPath on these same instances.
      this.StatusFile = mStatusFile;
      this.TraceFile = mTraceFile;
      this.UserLogFile = mUserLogFile;


      var divertedTracePath = this.Model.SessionHelper["DIVERTED_TRACE_LOG_FILE_FULL_PATH"];

      var canInitialiseTraceLog = true;

      if (string.IsNullOrWhiteSpace(divertedTracePath))
      {
        var traceLogDefaultDir = this.Model.Flavour.DefaultTraceLogPath;

        var dd = DiskDriveHelperFactory.Helper.Info;

        var traceLogDefaultDrive = dd.GetDefaultTraceLogDrive(traceLogDefaultDir);

        if (string.IsNullOrEmpty(traceLogDefaultDrive))
        {
          try
          {
            // Path.Combine keeps the default directory as given if it is already rooted, and
            // otherwise places it under C:\.
            string fullTestDir = Path.Combine(@"C:\", traceLogDefaultDir);
            if (!Directory.Exists(fullTestDir))
            {
              Directory.CreateDirectory(fullTestDir);
            }

            // The check is repeated after creation; any exception from creating the folder is
            // swallowed and leaves the drive empty, which leads to the failure branch below.
            if (Directory.Exists(fullTestDir))
            {
              traceLogDefaultDrive = @"C:\";
            }
          }
          catch
          {
          }
        }

        // With no drive found, the session values, the static trace path and CanWriteToTrace are
        // all left as they were, and UnivHelper's Result is set to Failure after the user is told.
        if (string.IsNullOrEmpty(traceLogDefaultDrive))
        {
          // Can't use trace log as there is no C...D...E...F drive available. Cannot create folder to write to.
          canInitialiseTraceLog = false;

          var ui = MsgBoxFactory.Value;


          StringBuilder sb = new StringBuilder();
          sb.AppendLine("Unable to find a writable drive for the trace log file.")
            .AppendLine()
            .AppendLine("Please check permissions and drive space availablity")
            .AppendLine();

          // Appends a listing of the drives to the message so the user can see why none could be
          // used.
          DiskDriveHelper_Impl.SimpleDriveDump(sb);
          

          ui.Show(sb.ToString(), "No valid drive for trace log", MessageBoxButton.OK, MessageBoxImage.Hand);

          ((ICurrentStatus)this.Model.UnivHelper).Result = ActionResult.Failure;
        }
        else
        {
          var traceLogDir = Path.Combine(traceLogDefaultDrive, traceLogDefaultDir);
          mTraceFile.FullPath = Path.Combine(traceLogDir, mTraceFile.DefaultFileName);

          // The status file name is the StatusFileFormat text itself, placed in the same folder as
          // the trace file.
          mStatusFile.FullPath = Path.Combine(traceLogDir, mStatusFile.StatusFileFormat);
        }
      }
      else
      {
        // u know, this is hard to unit test without some serious spaghetti
        TraceFile.FullPath = divertedTracePath;

        // In the diverted case the status file is put beside the diverted trace file.
        StatusFile.FullPath = Path.Combine(Path.GetDirectoryName(divertedTracePath), StatusFile.StatusFileFormat);
      }

      
      if (canInitialiseTraceLog)
      {
        this.Model.SessionHelper["TRACE_LOG_FILE"] = TraceFile.FullPath;
        this.Model.SessionHelper["STATUS_LOG_FILE"] = StatusFile.FullPath;

        INSTALLER_TRACE_FILE = TraceFile.FullPath;

        this.CanWriteToTrace = true;

        // Three blank lines, then the start marker twice, each on its own line.
        string startBlock = $"{Environment.NewLine}{Environment.NewLine}{Environment.NewLine}{TRACE_RUN_START}{Environment.NewLine}{TRACE_RUN_START}{Environment.NewLine}";

        // The static writer is used because WriteToTrace only appends to a file that already
        // exists; AppendAllText here creates the file, which lets later WriteToTrace calls
        // succeed.
        SafeLogToTraceFile(startBlock);
      }
    }

    /// <summary>
    /// Static and independent of CanWriteToTrace: it creates the trace folder if needed and appends
    /// the text. Any failure is reported in a message box from the container factory and is not
    /// rethrown.
    /// </summary>
    internal static void SafeLogToTraceFile(string formattedMsg)
    {
      try
      {
        if (string.IsNullOrEmpty(INSTALLER_TRACE_DIR))
        {
          INSTALLER_TRACE_DIR = Path.GetDirectoryName(INSTALLER_TRACE_FILE);
        }

        if (!Directory.Exists(INSTALLER_TRACE_DIR))
        {
          Directory.CreateDirectory(INSTALLER_TRACE_DIR);
        }

        File.AppendAllText(INSTALLER_TRACE_FILE, formattedMsg);
      }
      catch (Exception ex)
      {
        StringBuilder sb = new StringBuilder();

        sb.AppendFormat("Failed to write message [{0}] to [{1}]", formattedMsg.Replace("{", "{{").Replace("}", "}}"), INSTALLER_TRACE_FILE)
          .AppendLine()
          .AppendFormat("Exception: [{0}]", ex.ExceptionToExpandedDetails());

        var ui = MsgBoxFactory.Value;
        ui.Show(sb.ToString(), "Internal Error in TraceMessage", MessageBoxButton.OK, MessageBoxImage.Hand);
      }
    }

    /// <summary>
    /// The end block is written through SafeLogToTraceFile before CanWriteToTrace is cleared;
    /// WriteToTrace calls made after this write nothing.
    /// </summary>
    public void TerminateTracing()
    {
      string endBlock = $"{Environment.NewLine}{TRACE_RUN_END}{Environment.NewLine}{TRACE_RUN_END}{Environment.NewLine}{Environment.NewLine}";

      SafeLogToTraceFile(endBlock);

      this.CanWriteToTrace = false;
    }

    /// <summary>
    /// When InstallFinalize is called to roll back, this function should be called to setup 
    /// the logging and trace log paths for writing additional messages to the appropriate lot.
    /// </summary>
    /// Wrapped in a try catch as this screws up traces custom import method (which is supposed to be tracing everything)
    /// which doesn't have a log set up, or can't have a log set up.
    /// Can't create a log and write to it to try and trace failures, because the CA didn't work.  
    /// Comment out the try catch when testing the logging.
    public void InitialiseLogsFromSession(bool isFirstAttempt)
    {
      // Rebuilds the three files from the session keys. The user log is reused only if its file
      // exists; otherwise it keeps only the default name for GetLogFilePath to resolve.
      try
      {
        TraceFile = new SimpleFile(true, this.Model.SessionHelper["TRACE_LOG_FILE"]);

        StatusFile = new InstallerStatusFile(true, this.Model.SessionHelper["STATUS_LOG_FILE"]);

        string userLogFile = this.Model.SessionHelper["USER_LOG_FILE"];
        if (!string.IsNullOrEmpty(userLogFile) && File.Exists(userLogFile))
        {
          UserLogFile = new SimpleFile(true, userLogFile);
        }
        else
        {
          UserLogFile = new SimpleFile($"{this.Model.Flavour.FlavourType}_Log.txt");
        }

        // Only the static trace file is refreshed; INSTALLER_TRACE_DIR keeps any value it already
        // has.
        INSTALLER_TRACE_FILE = TraceFile.FullPath;

        CanWriteToTrace = true;
      }
      catch(Exception)
      {
        // Retries once from the registry with isFirstAttempt false. If that also fails, its
        // rethrow leaves this catch block too, so the two methods can never call each other more
        // than once.
        if (isFirstAttempt)
        {
          InitialiseLogsFromRegistry(false);
        }
        else
        {
          throw;
        }
      }
    }

    /// <summary>
    /// Mirrors InitialiseLogsFromSession, reading the three paths from the Z_Active\Logs registry
    /// values instead, with the same single fallback.
    /// </summary>
    public void InitialiseLogsFromRegistry(bool isFirstAttempt)
    {
      try
      {
        string traceLogFile = Reg.GetRegistryValueString($@"Z_Active\Logs\Installer Trace File");
        TraceFile = new SimpleFile(true, traceLogFile);

        string statusLogFile = Reg.GetRegistryValueString($@"Z_Active\Logs\Installer Status File");
        StatusFile = new InstallerStatusFile(true, statusLogFile);

        string userLogFile = Reg.GetRegistryValueString($@"Z_Active\Logs\Installer User Log File");
        UserLogFile = new SimpleFile(true, userLogFile);

        INSTALLER_TRACE_FILE = TraceFile.FullPath;

        CanWriteToTrace = true;
      }
      catch(Exception)
      {
        if (isFirstAttempt)
        {
          InitialiseLogsFromSession(false);
        }
        else
        {
          throw;
        }
      }
    }

    /// <summary>
    /// Always returns Failure. An exception while capturing the error is shown by
    /// DisplayMessageBoxOnInternalFailure, which also marks the status file as an error abort.
    /// </summary>
    public ActionResult LogError(string errorMessage, params object[] args)
    {
      try
      {
        CaptureErrorDetails(null, false, errorMessage, args);
      }
      catch(Exception ex)
      {
        DisplayMessageBoxOnInternalFailure(ex);
      }

      return ActionResult.Failure;
    }

    /// <summary>
    /// Same as the overload above, but if capturing fails, the message box shows both the logging
    /// exception and the original one.
    /// </summary>
    public ActionResult LogError(Exception ex, string errorMessage, params object[] args)
    {
      try
      {
        CaptureErrorDetails(ex, false, errorMessage, args);
      }
      catch(Exception otherEx)
      {
        ShowLoggingException(ex, errorMessage, args, otherEx);
      }


      return ActionResult.Failure;    // we use msiDoActionStatusFailure, because an error has occurred, but migt not be a fatal error
    }

    /// <summary>
    /// Does nothing unless the installer registry key is set. A silent install is recorded as a
    /// non-UI abort and any other as a user cancel, and the result is always UserExit.
    /// </summary>
    public ActionResult LogUserCancel(string errorMessage, object[] args)
    {
      // User cancels initiated in Installer.dll should not have a registry.
      if (!string.IsNullOrEmpty(AGlobal.Reg.REGKEY_INSTALLER))
      {
        try
        {
          if (this.Model.UnivHelper.IsSilentInstall)
          {
            CaptureNonUIAbortDetails(null, false, errorMessage, args);
          }
          else
          {
            CaptureUserCancelDetails(null, false, errorMessage, args);
          }

        }
        catch(Exception ex)
        {
          DisplayMessageBoxOnInternalFailure(ex);
        }
      }

      return ActionResult.UserExit;
    }

    /// <summary>
    /// Shows the exception in a message box and then sets the status file to ErrorAbort. The
    /// finally block clears the flag even when Show or SetInstallationState throws, and that
    /// exception still propagates.
    /// </summary>
    internal void DisplayMessageBoxOnInternalFailure(Exception otherEx)
    {
      var message = new StringBuilder();
      message.AppendFormat("Internal Error => Ex={0}", otherEx.ExceptionToExpandedDetails());

      try
      {
        IsInternalErrorInProgress = true;

        IMsgBoxFactory ui = MsgBoxFactory.Value;

        ui.Show(message.ToString(), "Internal Error in LogError", MessageBoxButton.OK, MessageBoxImage.Hand);

        StatusFile.SetInstallationState(InstallationState.ErrorAbort, this.Model.MethodData, message.ToString());
      }
      finally
      {
        IsInternalErrorInProgress = false;
      }
    }

    /// <summary>
    /// Collects the abort dialog id, method name, log paths, setup folder and flavour into a new
    /// AbortErrorInfo; the three overloads below then add their own ErrorSummary.
    /// </summary>
    internal AbortErrorInfo BuildErrorInfo()
    {
      var mainLogFile = GetUserLogFile();

      // The registry "Support Directory" is used unless the method must avoid the registry and is
      // not registry-only; only that one combination reads the session's SETUPEXEDIR.
      string setupExeDir = string.Empty;
      // Registry / 32 branch
      if (this.Model.MethodData.MustUseRegistryOnly || !this.Model.MethodData.MustNotUseRegistry)
      {
        setupExeDir = Reg.GetRegistryValueString(@"Support Directory");
      }
      // MSI / 64 branch
      else
      {
        setupExeDir = this.Model.SessionHelper["SETUPEXEDIR"];
      }

      AbortErrorInfo info = new AbortErrorInfo
      {
        AbortDialogId = Current.AbortDialogId,
        MethodName = this.Model.MethodData.MethodName,
        MainLogFile = mainLogFile,
        MainLogDir = string.IsNullOrEmpty(mainLogFile) ? string.Empty : Path.GetDirectoryName(mainLogFile),
        TraceLogFile = INSTALLER_TRACE_FILE,
        TraceLogFileDir = INSTALLER_TRACE_DIR,
        SetupExeDir = setupExeDir,
        Flavour = this.Model.Flavour
      };

      return info;
    }

    internal AbortErrorInfo BuildErrorInfo(string errorMessage, object[] args)
    {
      var info = BuildErrorInfo();

      try
      {
        // Example: "Missing {0}" with args ["setup.ini"] gives "ERROR: Missing setup.ini."; a
        // format/argument mismatch is caught and replaced with a fixed summary.
        info.ErrorSummary = $"ERROR: {string.Format(errorMessage, args)}.";
      }
      catch
      {
        info.ErrorSummary = "Failed to format message in BuildErrorInfo function";
      }


      return info;
    }

    internal AbortErrorInfo BuildUserCancelInfo(string errorMessage, object[] args)
    {
      var info = BuildErrorInfo();

      try
      {
        info.ErrorSummary = $"CANCEL: {string.Format(errorMessage, args)}.";
      }
      catch
      {
        info.ErrorSummary = "Failed to format message in BuildUserCancelInfo function";
      }

      return info;
    }

    /// <summary>
    /// Steps run in order: log, abort page, phone-home, status file. If an earlier step throws, the
    /// status file is not updated and the exception reaches LogError's catch.
    /// </summary>
    internal void CaptureErrorDetails(Exception ex, bool useSessionVars, string errorMessage, object[] args)
    {
      var info = BuildErrorInfo(errorMessage, args);
      info.Exception = ex;

      LogErrorRaiseAbortDialogAndPhoneHome(info, useSessionVars, LogMsgType.Error);

      this.StatusFile.SetInstallationState(InstallationState.ErrorAbort, this.Model.MethodData, info.FullMessage);
    }


    internal void CaptureUserCancelDetails(Exception ex, bool useSessionVars, string errorMessage, object[] args)
    {
      // Set before BuildUserCancelInfo because BuildErrorInfo copies Current.AbortDialogId into
      // the info.
      Current.AbortDialogId = "16";

      var info = BuildUserCancelInfo(errorMessage, args);
      info.Exception = ex;

      LogErrorRaiseAbortDialogAndPhoneHome(info, useSessionVars, LogMsgType.UserCancel);

      this.StatusFile.SetInstallationState(InstallationState.UserCancel, this.Model.MethodData, info.FullMessage);
    }

    internal void CaptureNonUIAbortDetails(Exception ex, bool useSessionVars, string errorMessage, object[] args)
    {
      // Same ordering as the cancel path, with dialog id "17" and the NON_UI_ABORT summary.
      Current.AbortDialogId = "17";

      var info = BuildNonUIAbortInfo(errorMessage, args);
      info.Exception = ex;

      LogErrorRaiseAbortDialogAndPhoneHome(info, useSessionVars, LogMsgType.NonUIAbort);

      this.StatusFile.SetInstallationState(InstallationState.NonUIAbort, this.Model.MethodData, info.FullMessage);
    }


    internal AbortErrorInfo BuildNonUIAbortInfo(string errorMessage, object[] args)
    {
      var info = BuildErrorInfo();

      try
      {
        info.ErrorSummary = $"NON_UI_ABORT: {string.Format(errorMessage, args)}.";
      }
      catch
      {
        info.ErrorSummary = "Failed to format message in BuildNonUIAbortInfo function";
      }

      return info;
    }

    /// <summary>
    /// Static so it depends on no instance state; the message holds the logging failure first, then
    /// the original exception and the message formatted with its arguments.
    /// </summary>
    internal static void ShowLoggingException(Exception ex, string errorMessage, object[] args, Exception otherEx)
    {
      var message = new StringBuilder();
      message
          .AppendFormat("Internal Error => Ex={0}", otherEx.ExceptionToExpandedDetails())
          .AppendLine()
          .AppendLine()
          .AppendFormat("Original Error => Ex={0}", ex.ExceptionToExpandedDetails())
          .AppendFormat(" Msg=[{0}]", string.Format(errorMessage, args));

      IMsgBoxFactory ui = MsgBoxFactory.Value;

      ui.Show(message.ToString(), "Internal Error in LogError", MessageBoxButton.OK, MessageBoxImage.Hand);
    }


    /// <summary>
    /// Writes the message to the user log and trace, shows the abort page and then, except in the
    /// phone-home methods, sends a status report.
    /// </summary>
    private void LogErrorRaiseAbortDialogAndPhoneHome(AbortErrorInfo info, bool useSessionVars, LogMsgType msgType)
    {
      LogMessage(this.Model.MethodData.MethodName, info.FullMessage, msgType);

      DisplayAbortHelp(info);

      // Skipping these two methods keeps a failure that happens while sending a report from
      // starting another report.
      if (!this.Model.MethodData.MethodName.Equals("PhoneHome") && !this.Model.MethodData.MethodName.Equals("TransmitInstallerStatus"))
      {
        bool isSilent = this.Model.UnivHelper.IsSilentInstall;
        bool hasTestReport = this.Model.UserConfigFile.HasTestsReport;

        string silentPrefix = string.Empty;
        // Prefix: [MANUAL] for an interactive install, [SILENT_NO_TESTS] for a silent one with no
        // tests report, [SILENT_WITH_TESTS_REPORT] otherwise.
        if (!isSilent)
        {
          silentPrefix = "[MANUAL]";
        }
        else if (isSilent && !hasTestReport)
        {
          silentPrefix = "[SILENT_NO_TESTS]";
        }
        else
        {
          silentPrefix = "[SILENT_WITH_TESTS_REPORT]";
        }

        var phoneHome = GetLazyPhoneHelper();

        if (msgType == LogMsgType.Error)
        {
          phoneHome.PhoneHomeContents = $"Failure: {silentPrefix} | {info.MethodName} | {info.SimpleVersionOfFullMessage}";
        }
        else if (msgType == LogMsgType.UserCancel)
        {
          phoneHome.PhoneHomeContents = $"Cancel: {silentPrefix} | {info.MethodName} | {info.SimpleVersionOfFullMessage}";
        }
        else if (msgType == LogMsgType.NonUIAbort)
        {
          phoneHome.PhoneHomeContents = $"Non_UI_Abort: {silentPrefix} | {info.MethodName} | {info.SimpleVersionOfFullMessage}";
        }

        // The category is the same for all three message types; for any other type,
        // PhoneHomeContents keeps whatever the new helper holds.
        phoneHome.PhoneHomeCategory = "Installation Attempt";
        phoneHome.TransmitInstallerStatus();
      }
    }

    /// <summary>
    /// Each call resolves a fresh helper and attaches UnivHelper to it before it is used.
    /// </summary>
    public IPhoneHomeHelper GetLazyPhoneHelper()
    {
      var helper = PhoneHomeHelper.Value;
      helper.Helper = this.Model.UnivHelper;

      return helper;
    }

    // Creates and opens the abort dialog. 
    public void DisplayAbortHelp(AbortErrorInfo errorInfo)
    {
      // The HTML file is always generated; the dialog id only decides whether it is opened.
      string htmlFilename = GenerateAbortDialog.Generate(errorInfo);

      // The comparison ignores case; any id other than UNKNOWN_DIALOG_ID is logged and opened with
      // explorer.exe.
      if (!errorInfo.AbortDialogId.Equals("UNKNOWN_DIALOG_ID", StringComparison.OrdinalIgnoreCase))
      {
        // The text is formatted as an Error line here and then again by LogMessage as a Standard
        // line, so it appears as "<time> | Method | <time> | DisplayAbortHelp | [ERROR] >> … <<".
        LogMessage("{0}", FormatLogMessage("DisplayAbortHelp", errorInfo.TextForLogs.ToString(), InstallLogMsgType.Error));

        Brarozo.Generic.ExternalProcessFactory.RunExplorer.Invoke("explorer.exe", htmlFilename);
      }
      else
      {
        // This will override return code to failure so that CA will always try and UI again.
        // Unknown dialog id = couldn't find text...got to keep going with installer.
        Current.Result = ActionResult.Failure;

        // Failures while recording the generation problem are swallowed so that abort handling
        // still finishes.
        try
        {
          string contents = $"Failed to create abort dialog html file{Environment.NewLine}[{errorInfo.TextForLogs.ToString()}]";

          string traceLogBlock = WriteToTrace(contents);

          this.Model.SessionHelper.LogMessageToInternalLog(InstallMessage.Error, contents, traceLogBlock);
        }
        catch
        {
        }
      }
    }

    /// <summary>
    /// The format is applied to its arguments, written to the trace with a timestamp and sent to
    /// the session's internal log. Returns the formatted text without the trace prefix; a format
    /// with braces and no arguments throws FormatException here.
    /// </summary>
    public string TraceMessage(string format, params object[] args)
    {
      string contents = string.Format(format, args);

      string traceLogBlock = WriteToTrace(contents);

      // The internal log gets both the plain text and the prefixed trace line, which is empty if
      // building the prefix failed.
      this.Model.SessionHelper.LogMessageToInternalLog(InstallMessage.Info, contents, traceLogBlock);

      return contents;
    }

    public string LogMessage(string format, params object[] args)
    {
      return LogMessage(InstallLogMsgType.Standard, format, args);
    }

    /// <summary>
    /// A method's error, cancel or abort as the user log shows it (marked [CANCEL] for a cancel, [ERROR] otherwise).
    /// </summary>
    public string LogMessage(string function, string message, LogMsgType msgType)
    {
      return LogMessage(msgType == LogMsgType.UserCancel ? InstallLogMsgType.UserCancel : InstallLogMsgType.Error, "{0}", message);
    }

    /// <summary>
    /// Formats the text and its level into a user-log line, appends it to the user log when that
    /// file exists, and always passes it on to the trace.
    /// </summary>
    public string LogMessage(InstallLogMsgType msgType, string format, params object[] args)
    {
      string contents = string.Format(format, args);
      string formattedMessage = string.Empty;
      try
      {
        // The function shown in the line is the current method's name from MethodData.
        formattedMessage = FormatLogMessage(this.Model.MethodData.MethodName, contents, msgType);
      }
      catch
      {
        formattedMessage = "Failed to format message in WriteToLog function";
      }

      try
      {
        // GetLogFilePath may create the log file and store its path in session and registry; if
        // creation fails, its CustomActionException is handled by the general catch below.
        string userLogFile = GetLogFilePath();

        if (!string.IsNullOrEmpty(userLogFile) && File.Exists(userLogFile))
        {
          File.AppendAllText(userLogFile, $"{Environment.NewLine}{formattedMessage}");
        }
        // formattedMessage is passed to TraceMessage as an argument, so braces in the logged text
        // are kept as they are.
        TraceMessage("{0}", formattedMessage);
      }
      catch(InstallerException)
      {
      }
      catch(Exception ex)
      {
        // Failure is set before the dump is shown, so the result stays failed even if showing the
        // dump throws and is swallowed.
        Current.Result = ActionResult.Failure;
        try
        {
          StringBuilder diagnostic = DiagnosticDump();

          string sourceProblem = $"Failed to write message to log file{Environment.NewLine}[{formattedMessage}]{Environment.NewLine}{ex.ExceptionToExpandedDetails(false)}";

          diagnostic.Insert(0, sourceProblem).AppendLine().AppendLine();


          IMsgBoxFactory ui = MsgBoxFactory.Value;

          ui.Show(diagnostic.ToString(), "Diagnostic Dump", MessageBoxButton.OK, MessageBoxImage.Exclamation);


          // The failed line is still written to the trace file, and the internal log gets the
          // problem description along with it.
          string ifx4TraceLog = WriteToTrace(formattedMessage);

          this.Model.SessionHelper.LogMessageToInternalLog(InstallMessage.Error, sourceProblem, ifx4TraceLog);
        }
        catch
        {
        }
      }

      return formattedMessage;
    }

    public string TraceSessionVariable(string sessionKey)
    {
      var val = this.Model.SessionHelper[sessionKey];
      TraceMessage("GET: Session[{0}] = [{1}]", sessionKey, val);
      return val;
    }

    /// <summary>
    /// The trace shows the value read back from the session after setting it, while the method
    /// returns the value passed in.
    /// </summary>
    public string SetAndTraceSessionVariable(string sessionKey, string value)
    {
      this.Model.SessionHelper[sessionKey] = value;
      TraceMessage("SET: Session[{0}] = [{1}]", sessionKey, this.Model.SessionHelper[sessionKey]);
      return value;
    }

    public string TraceRegistryValueString(string regKey, string defaultValue = "")
    {
      var val = Reg.GetRegistryValueString(regKey, defaultValue);
      // Example trace: "GET: Registry[<hive>\...\Properties\Run Key] = [x]", where the hive text
      // comes from ToCurrentHiveText.
      TraceMessage("GET: Registry[{0}\\...\\Properties\\{1}] = [{2}]", Reg.ToCurrentHiveText(), regKey, val);
      return val;
    }

    public void SetAndTraceRegistryValueString(string key, string value, bool canCreateIfMissing = true)
    {
      Reg.SetRegistryValueString(key, value, canCreateIfMissing);
      TraceMessage("SET: Registry[{0}\\...\\Properties\\{1}] = [{2}]", Reg.ToCurrentHiveText(), key, value);
    }

    /// <summary>
    /// Same write as SetAndTraceRegistryValueString but with no trace line.
    /// </summary>
    public void SetRegistryValueString(string key, string value, bool canCreateIfMissing = true)
    {
      Reg.SetRegistryValueString(key, value, canCreateIfMissing);
    }

    /// <summary>
    /// The key is a full path rather than one under Properties, and the value is always created if
    /// missing.
    /// </summary>
    public void SetAndTraceRawRegistryValue(string key, string value)
    {
      Reg.SetRegistryValueWithFullPathKey(key, value, true);
      TraceMessage("SET: Registry[{0}\\{1}] = [{2}]", Reg.ToCurrentHiveText(), key, value);
    }
    #region Log helpers

    /// <summary>
    /// Example: Error, "Install", "Disk full" gives "&lt;timestamp&gt; | Install | [ERROR] &gt;&gt;
    /// Disk full &lt;&lt;". Standard and any type not listed give the same plain "time | function |
    /// message" form.
    /// </summary>
    internal static string FormatLogMessage(string function, string message, InstallLogMsgType msgType)
    {
      StringBuilder sb = new StringBuilder();

      switch (msgType)
      {
        case InstallLogMsgType.Standard:
          sb.AppendFormat("{0:yyyy-MM-dd HH:mm:ss.fff} | {1} | {2}", DateTime.Now, function, message);
          break;
        case InstallLogMsgType.Warning:
          sb.AppendFormat("{0:yyyy-MM-dd HH:mm:ss.fff} | {1} | [WARNING] >> {2} <<", DateTime.Now, function, message);
          break;
        case InstallLogMsgType.Error:
          sb.AppendFormat("{0:yyyy-MM-dd HH:mm:ss.fff} | {1} | [ERROR] >> {2} <<", DateTime.Now, function, message);
          break;
        case InstallLogMsgType.UserCancel:
          sb.AppendFormat("{0:yyyy-MM-dd HH:mm:ss.fff} | {1} | [CANCEL] >> {2} <<", DateTime.Now, function, message);
          break;
        default:
          sb.AppendFormat("{0:yyyy-MM-dd HH:mm:ss.fff} | {1} | {2}", DateTime.Now, function, message);
          break;
      }

      return sb.ToString();
    }

    /// <summary>
    /// Returns the full path of the log file being used.
    /// </summary>
    internal string GetUserLogFile()
    {
      // Returns an empty string when the registry value does not exist.
      string userLogFile = string.Empty;
      // Registry / 32 branch
      if (this.Model.MethodData.MustUseRegistryOnly || !this.Model.MethodData.MustNotUseRegistry)
      {
        // The value name is expanded with GetFullKey before the existence check, unlike the plain
        // names passed to Reg elsewhere in this class.
        var regKey = CustomActionExtensions.GetFullKey(@"Z_Active\Logs\Installer User Log File");

        if (Reg.DoesRegistryValueExist(regKey))
        {
          userLogFile = Reg.GetRegistryValueString(regKey, string.Empty);
        }
      }
        // MSI / 64 branch
      else
      {
        userLogFile = this.Model.SessionHelper["USER_LOG_FILE"];
      }

      return userLogFile;
    }

    /// <summary>
    /// Tries, in order: the current UserLogFile if it is set and exists, then the stored path from
    /// GetUserLogFile, then a path built as install or support folder + "Logs" + default name. In
    /// that last case it also creates the file and records the path.
    /// </summary>
    internal string GetLogFilePath(bool canCreateIfMissing = true)
    {
      string logPath;
      // Use over arching log file if exists
      if (!this.UserLogFile.IsEmpty() && this.UserLogFile.FileExists())
      {
        logPath = this.UserLogFile.FullPath;
      }
      else
      {
        logPath = GetUserLogFile();

        if (string.IsNullOrEmpty(logPath))
        {
          string installDir = string.Empty;
          string logsDir = string.Empty;

          if (this.Current.HasActiveInstallDirectory)
          {
            installDir = GetInstallDir();
          }

          if (string.IsNullOrEmpty(installDir))
          {
            // If the install folder is not active or is empty, the support folder is used; if both
            // are empty, Path.Combine yields the relative path "Logs".
            installDir = GetSupportDir();
          }

          logsDir = Path.Combine(installDir, "Logs");

          logPath = Path.Combine(logsDir, this.UserLogFile.DefaultFileName);

          // The built path is kept on UserLogFile even when canCreateIfMissing is false and no
          // file is created.
          this.UserLogFile.FullPath = logPath;

          if (canCreateIfMissing && !this.UserLogFile.FileExists())
          {
            try
            {
              if (!this.UserLogFile.DirectoryExists())
              {
                Directory.CreateDirectory(this.UserLogFile.FileDirectory);
              }

              // The new file starts with one "Log started" line followed by blank lines.
              string init = $"{FormatLogMessage("Log Start", "Log started", InstallLogMsgType.Standard)}{Environment.NewLine}{Environment.NewLine}{Environment.NewLine}";

              File.WriteAllText(this.UserLogFile.FullPath, init);

              // The session copy is skipped for registry-only methods, but the registry copy is
              // always written.
              if (!this.Model.MethodData.MustUseRegistryOnly)
              {
                this.Model.SessionHelper["USER_LOG_FILE"] = this.UserLogFile.FullPath;
              }

              Reg.SetRegistryValueString(@"Z_Active\Logs\Installer User Log File", this.UserLogFile.FullPath);
            }
            catch(Exception ex)
            {
              // Any failure while creating the folder, the file or the stored values is wrapped
              // with the path that was being created.
              throw new CustomActionException(string.Format("Failed to create log file '{0}'", this.UserLogFile.FullPath), ex);
            }
          }
        }
      }

      return logPath;
    }

    /// <summary>
    /// The session's INSTALLDIR, when it can be read, is only the default for the registry
    /// "Installation Path" value, so a registry value takes precedence.
    /// </summary>
    internal string GetInstallDir()
    {
      string sessionInstallDir = string.Empty;
      if (!this.Model.MethodData.MustUseRegistryOnly)
      {
        try
        {
          // Will initially work in Temp.Dir
          sessionInstallDir = this.Model.SessionHelper["INSTALLDIR"];
        }
        catch(Exception)
        {
        }
      }

      // For registry-only methods the session is not read, and an empty string is the default.
      string registryInstallDir = Reg.GetRegistryValueString(@"Installation Path", sessionInstallDir);

      return registryInstallDir;
    }

    /// <summary>
    /// Only MustNotUseRegistry is checked here, while BuildErrorInfo also checks
    /// MustUseRegistryOnly; with both flags true, this method reads the session and BuildErrorInfo
    /// reads the registry.
    /// </summary>
    internal string GetSupportDir()
    {
      string supportDir = string.Empty;
      if (!this.Model.MethodData.MustNotUseRegistry)
      {
        // Registry / 32 branch
        supportDir = Reg.GetRegistryValueString(@"Support Directory");
      }
      else
      {
        // MSI / 64 branch
        supportDir = this.Model.SessionHelper["SUPPORTDIR"];
      }

      return supportDir;
    }

    /// <summary>
    /// Prefixes the message with a seconds-precision time and "MethodName-InternalBuild". It
    /// appends only when tracing is enabled and the trace file already exists, and never creates
    /// the file. The prefixed text is returned whether or not it was written.
    /// </summary>
    internal string WriteToTrace(string message)
    {
      string formattedMsg = string.Empty;
      
      try
      {
        // If building the prefix throws, formattedMsg stays empty and an empty string is appended
        // and returned.
        formattedMsg = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} {this.Model.MethodData.MethodName}-{this.Model.MethodData.InternalBuildNumberTxt} {message}{Environment.NewLine}";
      }
      catch
      {
      }

      if (this.CanWriteToTrace)
      {
        try
        {
          if (this.TraceFile.FileExists())
          {
            File.AppendAllText(this.TraceFile.FullPath, formattedMsg);
          }
        }
        catch(Exception ex)
        {
          var sb = new StringBuilder();

          sb.AppendFormat("Failed to write message [{0}] to [{1}]", formattedMsg.Replace("{", "{{").Replace("}", "}}"), INSTALLER_TRACE_FILE)
            .AppendLine()
            .AppendFormat("Exception: [{0}]", ex.ExceptionToExpandedDetails());

          IMsgBoxFactory ui = MsgBoxFactory.Value;
          ui.Show(sb.ToString(), "Internal Error in TraceMessage", MessageBoxButton.OK, MessageBoxImage.Hand);
        }
      }
      return formattedMsg;
    }

    /// <summary>
    /// Any failure, including one from GetLogFilePath, goes to DisplayMessageBoxOnInternalFailure,
    /// which also sets the status file to ErrorAbort.
    /// </summary>
    internal void WriteRawTextToLog(StringBuilder msg)
    {
      try
      {
        string userLogFile = GetLogFilePath();

        // The text is written with AppendAllText, not through string.Format, so the block keeps
        // its own braces in the user log. TraceMessage below gets it as an argument, so the braces
        // are kept there too.
        if (!string.IsNullOrEmpty(userLogFile) && File.Exists(userLogFile))
        {
          File.AppendAllText(userLogFile, Environment.NewLine + msg);
        }

        TraceMessage("{0}", msg.ToString());
      }
      catch(Exception ex)
      {
        DisplayMessageBoxOnInternalFailure(ex);
      }
    }


    /// <summary>
    /// Copies the logs from specified support dir to the correct log dir, if any exist.
    /// </summary>
    public void CopyStandardLogsFromSupportDir()
    {
      TraceMessage("----> In CopyStandardLogsFromSupportDir");

      // Get support dir
      string supportDir = GetSupportDir();

      TraceMessage("Support Dir=[{0}]", supportDir);

      if (!string.IsNullOrEmpty(supportDir))
      {
        string supportLogDir = Path.Combine(supportDir, "Logs");

        TraceMessage("Support folder Exists=[{0}] ==> [{1}]", Directory.Exists(supportDir), supportDir);
        TraceMessage("Support Logs folder Exists=[{0}] ==> [{1}]", Directory.Exists(supportLogDir), supportLogDir);

        if (Directory.Exists(supportLogDir))
        {
          string installDir = GetInstallDir();

          if (!string.IsNullOrEmpty(installDir))
          {
            string bottingLogDir = Path.Combine(installDir, "Logs");

            // The two Logs paths are compared as strings ignoring case, with no normalisation, so
            // the same folder written differently counts as two folders.
            if (!string.Equals(bottingLogDir, supportLogDir, StringComparison.OrdinalIgnoreCase))
            {
              // Moving is handed to InstallerFileUtils.MoveLogs, which gets this instance for its
              // own trace output.
              InstallerFileUtils.MoveLogs(this, supportLogDir, bottingLogDir);
            }
            else
            {
              TraceMessage("Support and Install Logs directory are same [{0}]....skipping copy operation.", bottingLogDir);
            }
          }
        }
        else
        {
          TraceMessage("No {0} subfolder in {1}.", "Logs", supportDir);
        }
      }

      TraceMessage("<---- Out CopyStandardLogsFromSupportDir");
    }

    /// <summary>
    /// Points the user log at the install folder's Logs\&lt;default name&gt; in memory, in the
    /// session and in the registry, marks that code can run from the install folder, then brings
    /// over the support folder's logs.
    /// </summary>
    public void SwitchLoggingToInstallDirectory()
    {
      TraceMessage("----> In SwitchLoggingToInstallDirectory");

      string invariantUserLogName = this.UserLogFile.DefaultFileName;


      string installDir = GetInstallDir();
      string installDirUserLogFile = Path.Combine(installDir, "Logs", invariantUserLogName);
      // The file is not created here; while it does not exist, GetLogFilePath skips its first
      // branch and finds the same path through GetUserLogFile.
      SimpleFile newFile = new SimpleFile(true, installDirUserLogFile);

      this.UserLogFile = newFile;
      SetAndTraceSessionVariable("USER_LOG_FILE", installDirUserLogFile);
      SetAndTraceRegistryValueString(@"Z_Active\Logs\Installer User Log File", installDirUserLogFile);

      this.Model.UnivHelper.CanRunFromInstallDirectory = true;
      TraceMessage("Can run frominstall dir = [true]");

      // Runs after the new path has been stored, so log lines written during the move already use
      // the install-folder settings.
      CopyStandardLogsFromSupportDir();

      TraceMessage("<--- Out SwitchLoggingToInstallDirectory");
    }

    #endregion
  }
}
