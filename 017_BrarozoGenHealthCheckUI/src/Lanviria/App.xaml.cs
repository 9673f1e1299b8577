/*
 * Runs the program's entry point. It lets only the first instance under a fixed label start,
 * raises a deliberate test failure when the command line asks for one, then builds and runs the
 * WPF application. Any exception thrown during that startup or while the application runs is
 * caught and shown in an error box with the command line and exception details, instead of
 * escaping Main.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Windows;
using System.Windows.Threading;
using Brarozo.GenHealthCheck.UI.Common.Framework;
using Brarozo.GenHealthCheck.UI.ViewModels;
using Brarozo.IfxLite;
using Caliburn.Micro;
using Microsoft.Shell;

namespace Brarozo.GenHealthCheck.UI.Lanviria
{
    /// <summary>
    /// Interaction logic for App.xaml
    /// </summary>
    public partial class App : Application, ISingleInstanceApp
    {
        /// <summary>
        /// Fixed label handed to the single-instance check; every launch uses this same value, so
        /// later launches are matched against the first one.
        /// </summary>
        const string PIHC_UNIQUE_LABEL = "PIHC_5A758508_40B1_489A_A000-AE7715EC22D1_LABEL";

        [STAThread]
        public static void Main()
        {
            // When this returns false, Main ends without building an App, so a second launch exits
            // without showing anything.
            if (SingleInstance<App>.InitializeAsFirstInstance(PIHC_UNIQUE_LABEL))
            {
                try
                {
                    // Check we can init this thing...
                    CheckForLoadErrorTest();

                    var application = new App();

                    application.InitializeComponent();
                    // Run blocks until the application shuts down, so exceptions escaping it
                    // during the run also reach the catch below.
                    application.Run();
                }
                catch (Exception e)
                {
                    var msgBox = new Brarozo.IfxLite.MsgBox.Wpf.MsgBoxFactory();
                    var sb = new StringBuilder();
                    sb
                        .AppendLine("Fatal error trapped while starting the Pre-Installer Health Check")
                        .AppendLine()
                        .AppendFormat("Press [Ctrl+C] to copy the details of this message to the clipboard and send it to {0} plus any details of what you were trying to do", "support@helpdesk.example")
                        .AppendLine()
                        .AppendLine()
                        .AppendFormat("CMDLINE=[{0}]", Environment.CommandLine)
                        .AppendLine()
                        .AppendLine()
                        .AppendLine(e.ExceptionToDetailsString())
                        .AppendLine()
                        ;

                    msgBox.Show(sb.ToString(), "Fatal Error in Pre-Installer Health Check", MessageBoxButton.OK, MessageBoxImage.Error);
                }
            }
        }

        // This helps us test a different path if any exception burst forth before the shell is open while loading modules
        private static void CheckForLoadErrorTest()
        {
            // Case-insensitive search of the whole command line, so the switch matches anywhere in
            // it, even inside another argument.
            if (Environment.CommandLine.IndexOf("/LOAD_ERROR_TEST", StringComparison.OrdinalIgnoreCase) != -1)
            {
                try
                {
                    throw new DivideByZeroException("Hello world - this is a test error so don't panic");
                }
                catch (DivideByZeroException e)
                {
                    // The divide-by-zero is passed in as the cause, so the fatal-error box built
                    // in Main reports both this wrapper and its cause.
                    throw new GenHealthCheckException(e, "This is a test of the big bang error handling dialog");
                }
            }
        }

        #region ISingleInstance Members

        // Called when another instance tries to get this va-va-going
        public bool SignalExternalCommandLineArgs(IList<string> args)
        {
            // Arguments from a later launch are ignored; returning true is all this instance does
            // with them.
            return true;
        }

        #endregion
    }
}
