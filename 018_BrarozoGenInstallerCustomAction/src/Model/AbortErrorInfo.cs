using System;
using System.Text;
using System.IO;
using Brarozo.Generic.Model;
using Brarozo.Generic.Flavour;
using Brarozo.GenInstaller.CustomAction.LicenseFileValidation;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    /// <summary>
    /// Describing information about the abortion,
    /// that will be used to show the GetFinalResults/XBoard!
    /// </summary>
    public class AbortErrorInfo
    {
        /// <summary>
        /// Building an instance creates a new temp directory on disk.
        /// </summary>
        public AbortErrorInfo()
        {
            TextForLogs = new StringBuilder();

            TempDir = GetTempDirectory();
        }

        public string ErrorSummary { get; set; }

        public string MethodName { get; set; }

        public bool HasException { get { return Exception != null; } } 
        public Exception Exception { get; set; }

        public string TraceLogFile { get; set; }
        public string TraceLogFileDir { get; set; }

        public string MainLogFile { get; set; }
        public string MainLogDir { get; set; }

        public string AbortDialogFile { get; set; }
        public string AbortDialogId { get; set; }

        internal const bool SIMPLE_MESSAGE = true;
        internal const bool FULL_MESSAGE = false;

        public string FullMessage
        {
            get { return CompileFullMessage(FULL_MESSAGE); }
        }
        public string SimpleVersionOfFullMessage
        {
            get { return CompileFullMessage(SIMPLE_MESSAGE); }
        }
        /// <summary>
        /// The flag chooses the simple or full exception detail; without an exception only
        /// ErrorSummary is returned.
        /// </summary>
        private string CompileFullMessage(bool showSimpleMessage)
        {
            string txt = string.Empty;
            if (HasException)
            {
                txt = 
                    string.Format("{0}{1}{2}",
                    ErrorSummary,
                    Environment.NewLine,
                    ExceptionToExpandedDetailsHelper.ExceptionToExpandedDetails(Exception, showSimpleMessage));
            }
            else
            {
                txt = ErrorSummary;
            }
            return txt;
        }

        public StringBuilder TextForLogs { get; private set; }

        /// <summary>
        ///     Contains the directory on the disk, where the executable is actually run.
        ///     This is needed to know where to find the error/abort XML dialog configuration files.
        /// </summary>
        public string SetupExeDir { get; set; }

        /// <summary>
        /// TempDir is a randomly generated directory name guaranteed to not exist already, as a idea
        /// to generate a unique place to store temp stuff during the install.
        /// </summary>
        public string TempDir { get; private set; }


        public IFlavourInfo Flavour { get; set; }

        /// <summary>
        /// Loops on a new Guid name until one is not taken, then creates that directory, so each
        /// call leaves a fresh empty folder under the user temp path.
        /// </summary>
        public string GetTempDirectory()
        {
            string dir;
            string tempIncompleteDir = Path.Combine(Path.GetTempPath());
            do
            {
                dir = Path.Combine(tempIncompleteDir, Guid.NewGuid().ToString());
            } while (Directory.Exists(dir));

            Directory.CreateDirectory(dir);
            return dir;
        }
    }
}
