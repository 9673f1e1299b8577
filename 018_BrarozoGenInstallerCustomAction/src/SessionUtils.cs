/*
 * Sets an installer target path through the helper's session helper when the value is non-empty; a
 * null or empty value is only traced and skipped.
 */
using Microsoft.Deployment.WindowsInstaller;

namespace Brarozo.GenInstaller.CustomAction
{
	public static class SessionUtils
	{
		public static void SetSessionTargetPath(IUniversalHelper helper, string sessionTargetPathKey, string pathValue)
		{
			if (!string.IsNullOrEmpty(pathValue))
			{
				helper.Model.SessionHelper.SetTargetPath(sessionTargetPathKey, pathValue);
			}
			else
			{
				helper.TraceMessage("Skipping Session::SetTarget[{0}] because value is empty", sessionTargetPathKey);
			}
		}
	}
}
