/*
 * Starts the WPF application only when this process is the first instance registered under the
 * fixed label; a later instance returns from Main without creating a window. Inside one try block,
 * an optional test hook can throw first, then the app is built, initialized and run. Any exception
 * that escapes startup or the run loop lands in the catch, which shows a fatal-error dialog
 * holding the command line and the exception details.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Windows;

using Brarozo.GenHealthCheck.UI;
using Brarozo.IfxLite.MsgBox.Wpf;
using Brarozo.IfxLite;

using Microsoft.Shell;

namespace Brarozo.GenHealthCheck.UI
{
    public partial class App : Application, ISingleInstanceApp
    {
        //
        //For now this is set to the Patient Information Health Check
        //
        const string PIHC_UNIQUE_LABEL = "PIHC_5A758508_40B1_489A_A000-AE7715EC22D0_LABEL";

        [STAThread]
        static public void Main()
        {
            // When this returns false, Main ends at once and no App object is created.
            if (SingleInstance<App>.InitializeAsFirstInstance(PIHC_UNIQUE_LABEL))
            {
                try
                {
                    //PKey8320 - added a way of testing the main body of the loading catch is working as expected
                    //if a test is needed to see the big expander errors working.
                    CheckForLoadErrorTest();

                    var app = new App();
                    app.InitializeComponent();
                    app.Run();
                }
                catch (Exception ex)
                {
                    // The dialog text carries the raw command line and the full exception details,
                    // so a user can copy everything needed to reproduce the failure.
                    var msgBox = new MsgBoxFactory();

                    StringBuilder messageSb = new StringBuilder();

                    messageSb.AppendLine("Fatal error trapped while starting the Pre-Installer Health Check")
                             .AppendLine()
                             .AppendFormat("Press [Ctrl+C] to copy the details of this message to the clipboard and send it to {0} plus any details of what you were trying to do", "support@vendor.example")
                             .AppendLine()
                             .AppendLine()
                             .AppendFormat("CMDLINE=[{0}]", Environment.CommandLine)
                             .AppendLine()
                             .AppendLine()
                             .AppendLine(ex.ExceptionToDetailsString())
                             .AppendLine();

                    msgBox.Show(messageSb.ToString(),
                                "Fatal Error in Pre-Installer Health Check",
                                MessageBoxButton.OK,
                                MessageBoxImage.Error);
                }
            }
        }
        static private void CheckForLoadErrorTest()
        {
            // Case-insensitive substring search over the whole command line, executable path
            // included, so "/load_error_test" anywhere also triggers the test.
            int foundIdx = Environment.CommandLine.IndexOf("/LOAD_ERROR_TEST", StringComparison.OrdinalIgnoreCase);

            if (foundIdx != -1)
            {
                try
                {
                    // Throwing and catching here gives the wrapping GenHealthCheckException a real
                    // inner exception with a stack trace, which Main's catch then shows.
                    throw new DivideByZeroException("Hello world - this is a test error so don't panic");
                }
                catch (DivideByZeroException ex)
                {
                    throw new GenHealthCheckException(ex, "This is a test of the big bang error handling dialog");
                }
            }
        }

        #region ISingleInstanceApp Members

        /// <summary>
        /// Arguments from a later launch are ignored and the call always reports success.
        /// </summary>
        public bool SignalExternalCommandLineArgs(IList<string> args)
        {
            return true;
        }

        #endregion
    }
}
