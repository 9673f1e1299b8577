// Stand-in for Brarozo.Generic (the maker's framework, not in the repository): runs another program with no window,
// collects what it prints and waits for it to end; opens a file with a given program.
using System;
using System.Diagnostics;
using System.Text;

namespace Brarozo.Generic
{
    public static class ExternalProcessFactory
    {
        /// <summary>
        /// (exe, arguments, output, timeout in ms, working directory) -> exit code. Settable so that a caller can put
        /// another runner in its place.
        /// </summary>
        public static Func<string, string, StringBuilder, int, string, int> RunIsolatedExternalExecutable2 { get; set; }

        /// <summary>
        /// (exe, arguments, output) -> exit code, waiting for the program however long it runs.
        /// </summary>
        public static Func<string, string, StringBuilder, int> RunIsolatedExternalExecutable { get; set; }

        /// <summary>
        /// (program, file): starts the program on the file (e.g. a viewer on a page) without waiting for it.
        /// </summary>
        public static Action<string, string> RunExplorer { get; set; }

        static ExternalProcessFactory()
        {
            RunIsolatedExternalExecutable2 = RunIsolated;
            RunIsolatedExternalExecutable = (exe, arguments, output) => RunIsolated(exe, arguments, output, System.Threading.Timeout.Infinite, null);
            RunExplorer = (program, file) => Process.Start(new ProcessStartInfo(program, "\"" + file + "\"") { UseShellExecute = false }).Dispose();
        }

        /// <summary>
        /// Returns the program's exit code, or -1 when it is still running after the timeout (it is then killed).
        /// </summary>
        private static int RunIsolated(string exe, string arguments, StringBuilder output, int timeoutInMilliseconds, string workingDirectory)
        {
            var startInfo = new ProcessStartInfo(exe, arguments)
            {
                UseShellExecute = false,
                CreateNoWindow = true,
                RedirectStandardOutput = true,
                RedirectStandardError = true,
                WorkingDirectory = workingDirectory ?? string.Empty
            };

            using (var process = new Process { StartInfo = startInfo })
            {
                var gate = new object();
                DataReceivedEventHandler collect = (sender, e) =>
                {
                    if (e.Data != null)
                    {
                        lock (gate)
                        {
                            output.AppendLine(e.Data);
                        }
                    }
                };
                process.OutputDataReceived += collect;
                process.ErrorDataReceived += collect;

                process.Start();
                process.BeginOutputReadLine();
                process.BeginErrorReadLine();

                if (!process.WaitForExit(timeoutInMilliseconds))
                {
                    try
                    {
                        process.Kill();
                    }
                    catch (InvalidOperationException)
                    {
                    }
                    lock (gate)
                    {
                        output.AppendFormat("[{0}] did not finish within {1} ms and was stopped", exe, timeoutInMilliseconds).AppendLine();
                    }
                    return -1;
                }

                // Waits once more without a limit so that the last lines of output are in.
                process.WaitForExit();
                return process.ExitCode;
            }
        }
    }
}
