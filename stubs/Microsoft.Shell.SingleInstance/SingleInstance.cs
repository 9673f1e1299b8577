// Stand-in for Microsoft.Shell.SingleInstance (outside code, not in the repository): lets only the first copy of a
// WPF program run, by a named mutex that the first copy holds while it runs. Later copies do not hand their command
// line to the first one (the wizard ignores it anyway).
using System.Collections.Generic;
using System.Threading;
using System.Windows;

namespace Microsoft.Shell
{
    public interface ISingleInstanceApp
    {
        bool SignalExternalCommandLineArgs(IList<string> args);
    }

    public static class SingleInstance<TApplication>
        where TApplication : Application, ISingleInstanceApp
    {
        private static Mutex _singleInstanceMutex;

        /// <summary>
        /// True for the first copy that claims <paramref name="uniqueName"/>; false while another copy holds it.
        /// </summary>
        public static bool InitializeAsFirstInstance(string uniqueName)
        {
            bool createdNew;
            _singleInstanceMutex = new Mutex(true, uniqueName, out createdNew);
            return createdNew;
        }
    }
}
