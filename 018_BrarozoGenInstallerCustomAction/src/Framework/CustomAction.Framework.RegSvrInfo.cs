/*
 * Builds and runs registration commands for installed files. The factory methods each format an
 * item name, combine it with the install directory and fill a RegSvrInfo with the program to run
 * (the item itself, regasm or regsvr32), its arguments and a label. ExecuteCommands then runs each
 * one through ExternalProcessFactory.RunIsolatedExternalExecutable and passes along the info's own
 * Output builder. It logs each result with ToResultString, which reads that same builder back.
 * Each RegSvrInfo owns its Output buffer, so a command's output stays with that command.
 */
namespace Brarozo.GenInstaller.CustomAction.Framework
{
using System;
using System.Collections.Generic;
using System.Text;
using System.IO;

using Brarozo.Generic;

    public static class RegisterExeUtils
    {
        // A helper to run self-reg executables. We assume the the file is there, else we do not care
        public static void ExecuteCommands(IUniversalHelper helper, List<RegSvrInfo> cmds)
        {
            // True only when the registry install mode is ImportTestMode. It does not stop
            // commands from running. It only suppresses all logging in the finally block below.
            bool DidImportExecute = helper.GetInstallModeFromRegistry() == GenericInstallMode.ImportTestMode;

            // iterate over list and process each one
            bool isMissing = false;
            Exception error = null;
            int responseCode = 0;

            foreach (RegSvrInfo info in cmds)
            {
                // Reset per command so one command's code, exception or missing flag never leaks
                // into the next command's log entry.
                responseCode = 0;
                error = null;
                isMissing = false;
                try
                {
                    // A missing target is not thrown as an error. It is flagged and later logged
                    // as an Error with the "skipped" text, and the remaining commands still run.
                    if (File.Exists(info.TargetFile))
                    { // otherwise log, but go on.... safety measure in case designed for 32 and 64 bit, and not both installed on 64 version of os

                        responseCode = ExternalProcessFactory.RunIsolatedExternalExecutable.Invoke(info.ExePath, info.OtherArgs, info.Output);
                    }
                    else
                    {
                        isMissing = true;
                    }
                }
                        catch (Exception ex)
                {
                    error = ex;
                }
                finally
                {
                    if (!DidImportExecute)
                    {  // only run these in REAL install mode, not in import mode leave traces like gprint
                        // Cases are checked in a fixed order: missing file first, then exception,
                        // then exit code. Only a zero exit code with no exception goes to trace
                        // rather than the error log.
                        if (isMissing)
                        {
                            helper.LogMessage(InstallLogMsgType.Error, info.ToResultString(responseCode, isMissing), new object[0]);
                        }
                        else
                        {
                            if (error == null)
                            {
                                if (responseCode == 0)
                                {
                                    helper.TraceMessage(info.ToResultString(responseCode),new object[0]);
                                }
                                else
                                {
                                    helper.LogMessage(InstallLogMsgType.Error, info.ToResultString(responseCode), new object[0]);
                                }

                            }
                            else
                            {
                                // HResult stands in for the exit code, so a nonzero HResult gives
                                // the "failed with code" text plus the command line. The expanded
                                // exception details follow as a second error entry.
                                helper.LogMessage(InstallLogMsgType.Error, info.ToResultString(error.HResult), new object[0]);
                                helper.LogMessage(InstallLogMsgType.Error, error.ExceptionToExpandedDetails(true), new object[0]);
                            }
                        }
                    }
                }
            }
        }

        // handy factory method to generate a self registering command
        public static RegSvrInfo GenerateSelfRegCmd(string installDir, string itemFmt, params object[] args)
        {
            // For example, itemFmt "{0}.exe" with args "Tool" gives item "Tool.exe". ExePath and
            // TargetFile are then both installDir\Tool.exe.
            string item = string.Format(itemFmt, args);
            return new RegSvrInfo()
            {
                ExePath = Path.Combine(installDir, item),
                TargetFile = Path.Combine(installDir, item),
                PartialFile = item,
                OtherArgs = "/regserver",
                ActionLabel = $"self-register {item}",
                RegistrationType = RegSvrInfo.RegType.IS_SELF_REG
            };
        }

        // handy factory method to generate a self unregistering command
        public static RegSvrInfo GenerateSelfUnRegCmd(string installDir, string itemFmt, params object[] args)
        {
            string item = string.Format(itemFmt, args);
            return new RegSvrInfo()
            {
                ExePath = Path.Combine(installDir, item),
                TargetFile = Path.Combine(installDir, item),
                PartialFile = item,
                OtherArgs = "/unregserver",
                ActionLabel = $"self-unregister {item}",
                RegistrationType = RegSvrInfo.RegType.IS_SELF_REG
            };
        }

        // handy factory method to regasm files
        public static RegSvrInfo GenerateRegasmCmd(string installDir, string itemFmt, params object[] args)
        {
            string item = string.Format(itemFmt, args);

            // For item "sub\Lib.dll" under "C:\App", this gives "Lib", and OtherArgs becomes
            // /tlb:Lib.tld /codebase "C:\App\sub\Lib.dll". The tlb name carries no directory.
            string fileNameNoExt = Path.GetFileNameWithoutExtension(item);

            StringBuilder openBuilder = new StringBuilder();
                // say to produce a type library (.TLD equivalent exe) file as well
            openBuilder.AppendFormat("/tlb:{0}.tld /codebase ", fileNameNoExt).Append('"').Append(Path.Combine(installDir, item)).Append('"');

            return new RegSvrInfo()
            {
                ExePath = GenericGlobal.Programs.REGASM_EXE,
                TargetFile = Path.Combine(installDir, item),
                PartialFile = item,
                OtherArgs = openBuilder.ToString(),
                ActionLabel = $"register (regasm) {item}",
                RegistrationType = RegSvrInfo.RegType.IS_REGASM
            };
        }

        // handy factory method to unregister files with regasm
        public static RegSvrInfo GenerateUnRegasmCmd(string installDir, string itemFmt, params object[] args)
        {
            string item = string.Format(itemFmt, args);

            StringBuilder openBuilder = new StringBuilder();
            // Unlike registration, no /tlb argument is passed. The path is quoted so install
            // directories containing spaces stay one argument.
            openBuilder.Append("/unregister /codebase ").Append('"').Append(Path.Combine(installDir, item)).Append('"');

            return new RegSvrInfo()
            {
                ExePath = GenericGlobal.Programs.REGASM_EXE,
                TargetFile = Path.Combine(installDir, item),
                PartialFile = item,
                OtherArgs = openBuilder.ToString(),
                ActionLabel = $"unregister (regasm) {item}",
                RegistrationType = RegSvrInfo.RegType.IS_REGASM
            };
        }

        // handy factory method for regsvr32
        public static RegSvrInfo GenerateRegSvr32Cmd(string installDir, string itemFmt, params object[] args)
        {
            string item = string.Format(itemFmt, args);
            StringBuilder openBuilder = new StringBuilder();
            // For item "X.dll" under "C:\App", OtherArgs is /s "C:\App\X.dll".
            openBuilder.Append("/s ").Append('"').Append(Path.Combine(installDir, item)).Append('"');

            return new RegSvrInfo()
            {
                ExePath = GenericGlobal.Programs.REGSVR32_EXE,
                TargetFile = Path.Combine(installDir, item),
                PartialFile = item,
                OtherArgs = openBuilder.ToString(),
                ActionLabel = $"register (regsvr32) {item}",
                RegistrationType = RegSvrInfo.RegType.IS_REG_SVR32
            };
        }

        // handy factory method for regsvr32
        public static RegSvrInfo GenerateUnRegSvr32Cmd(string installDir, string itemFmt, params object[] args)
        {
            string item = string.Format(itemFmt, args);

            StringBuilder openBuilder = new StringBuilder();
            // The same quoted path as registration, preceded by the "/unregister /s" switches.
            openBuilder.Append("/unregister /s ").Append('"').Append(Path.Combine(installDir, item)).Append('"');
            return new RegSvrInfo()
            {
                ExePath = GenericGlobal.Programs.REGSVR32_EXE,
                TargetFile = Path.Combine(installDir, item),
                PartialFile = item,
                OtherArgs = openBuilder.ToString(),
                ActionLabel = $"unregister (regsvr32) {item}",
                RegistrationType = RegSvrInfo.RegType.IS_REG_SVR32
            };
        }
    }


    /// <summary>
    /// Describes one registration command together with the buffer that receives its process
    /// output.
    /// </summary>
    public class RegSvrInfo
    {
        public enum RegType
        {
            IS_REGASM,
            IS_SELF_REG,
            IS_REG_SVR32
        }
        public RegType RegistrationType { get; set; }
        public string ExePath { get; set; }
        public string OtherArgs { get; set; }
        public string ActionLabel { get; set; }
        public string PartialFile { get; set; }
        public string TargetFile { get; set; }
        public StringBuilder Output { get; set; }

        public RegSvrInfo()
        {
            // Created here so that ToResultString can always append Output, unless the property is
            // later reassigned.
            this.Output = new StringBuilder();
        }

        public override string ToString()
        {
            return string.Format("{0} [{1}]", ActionLabel, RegistrationType);
        }
        /// <summary>
        /// hasSkipped takes precedence over any code. For example, (0, true) still yields the
        /// "skipped" text without any process output.
        /// </summary>
        public string ToResultString(int responseCode, bool hasSkipped=false)
        {
            StringBuilder sb = new StringBuilder();
            if (hasSkipped)
            {
                sb.AppendFormat("Action: {0}...skipped. File {1} not present.", this.ActionLabel, this.PartialFile);
            }
            else
            {
                // Zero means success and prints the label followed by the bracketed output. Any
                // other value, negative included, takes the failure branch.
                if (responseCode == 0)
                {
                    sb.AppendFormat("Action: {0}...succeeded", this.ActionLabel).AppendLine();
                    sb.AppendLine(">>----Process output trace start---->>");
                    sb.Append(this.Output.ToString());
                    sb.Append("<<----Process output trace end----<<");
                }
                else
                {
                    // Failure text adds a blank line and then the exact command line, ExePath
                    // followed by OtherArgs, ahead of the bracketed output.
                    sb.AppendFormat("Action: {0}...failed with code [{1}]", this.ActionLabel, responseCode).AppendLine().AppendLine();
                    sb.AppendFormat("Cmd: {0} {1}", this.ExePath, this.OtherArgs).AppendLine();
                    sb.AppendLine(">>----Process output trace start---->>");
                    sb.Append(this.Output.ToString());
                    sb.Append("<<----Process output trace end----<<");
                }
            }

            return sb.ToString();

        }
    }
}
