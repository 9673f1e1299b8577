// Stand-in for WPF's message box (System.Windows in PresentationFramework) at run time under Mono: there is no
// window, so a box is written to the standard error stream and answered with OK, its only button as called.
using System;

namespace System.Windows
{
    public enum MessageBoxButton
    {
        OK = 0
    }

    public enum MessageBoxImage
    {
        None = 0,
        Hand = 16,
        Error = 16,
        Exclamation = 48,
        Warning = 48
    }

    public enum MessageBoxResult
    {
        None = 0,
        OK = 1
    }

    public static class MessageBox
    {
        public static MessageBoxResult Show(string messageBoxText, string caption, MessageBoxButton button, MessageBoxImage icon)
        {
            Console.Error.WriteLine("[{0}] {1}: {2}", icon, caption, messageBoxText);
            return MessageBoxResult.OK;
        }
    }
}
