/*
 * Finds and kills every process whose name contains a given text, then rescans to catch ones that
 * reappear. KillLauncherInLoop scans once and, only if something was found, repeats the scan after
 * a one-second pause. It stops at the first scan that finds nothing or after five rescans, so at
 * most six scans in all. Each scan writes a single trace line with its progress.
 */
using System;
using System.Linq;
using System.Diagnostics;
using System.Text;
using System.Threading;

namespace Brarozo.GenInstaller.CustomAction
{
	public static class KillLauncherProc
	{
		#region Public Methods

		public static void KillLauncherInLoop(IUniversalHelper helper, string launcherProcessName)
		{
			bool isLaunching = KillLauncherLocal(helper, launcherProcessName);

			if (isLaunching)
			{
				int scanCount = 1;

				do
				{
					Thread.Sleep(1000);
					helper.TraceMessage("Comfirmation scan #{0} for Launcher executable scan activated.", scanCount);

					isLaunching = KillLauncherLocal(helper, launcherProcessName);
				} while ((isLaunching) && ((++scanCount) < 6));
			}
		}

		#endregion


		#region Private Methods

		internal static bool KillLauncherLocal(IUniversalHelper helper, string processNameToKill)
		{
			// Checks the process list for Launcher running indication.
			// This stops it running if it is despite an implicit call for it to stop.
			StringBuilder sb = new StringBuilder("Scanning process list for Launcher executable....");
			bool launcherFound = false;

			try
			{
				Process[] procList = Process.GetProcesses();

				foreach (Process proc in procList)
				{
					// The match is a case-insensitive substring, so any process whose name merely
					// contains the text is killed too.
					if (proc.ProcessName.IndexOf(processNameToKill, StringComparison.OrdinalIgnoreCase) != -1)
					{
						launcherFound = true;
						sb.AppendFormat("found process [{0}]...", proc.ProcessName);
						proc.Kill();
						sb.Append("process stopped.");
					}
				}
			}
			catch (Exception ex)
			{
				StringBuilder sb2 = new StringBuilder("Unable to kill PTP Launcher process")
					.AppendLine()
					.AppendLine(ex.ExceptionToExpandedDetails(true));

				helper.LogMessage(InstallLogMsgType.Error, "{0}", sb2.ToString());
			}
			finally
			{
				if (!launcherFound)
				{
					sb.Append("no process found.");
				}

				helper.TraceMessage(sb.ToString());
			}

			return launcherFound;
		}

		#endregion
	}
}
