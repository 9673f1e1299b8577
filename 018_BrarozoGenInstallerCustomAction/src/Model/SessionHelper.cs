/*
 * Wraps the Windows Installer Session for the custom action: it exposes session properties through
 * an indexer and routes log, progress and target-path calls to the session. It is exported to MEF
 * with CreationPolicy.Any, which leaves sharing to the importer.
 */
using System.ComponentModel.Composition;
using Microsoft.Deployment.WindowsInstaller;
using Brarozo.GenInstaller.CustomAction.Core;

namespace Brarozo.GenInstaller.CustomAction.Model
{
    [Export(typeof(ISessionHelper))]
    [PartCreationPolicy(CreationPolicy.Any)]
    internal class SessionHelper : ISessionHelper, IHasUniversalHelperParent
    {
        public IUniversalHelper UnivHelper { get; set; }
        public IMethodData MethodData { get; internal set; }

        public Session Session { get; internal set; }

        /// <summary>
        /// Reads and writes installer properties by name directly on Session.
        /// </summary>
        public string this[string index]
        {
            get
            {
                return Session[index];
            }
            set
            {
                Session[index] = value;
            }
        }

        /// <summary>
        /// Does nothing when MethodData.MustUseRegistryOnly is set. Otherwise it sends the plain
        /// text as an installer message of the given type, writes the formatted text to the
        /// installer log and then disposes the record.
        /// </summary>
        public void LogMessageToInternalLog(InstallMessage type, string plainMsg, string formattedMsg)
        {
            if (!MethodData.MustUseRegistryOnly)
            {
                using (var messageRecord = new Record(plainMsg))
                {
                    Session.Message(type, messageRecord);
                    Session.Log(formattedMsg);
                }
            }
        }

        public Session SessionObject
        {
            get
            {
                return Session;
            }
        }

        /// <summary>
        /// A failure is logged as a warning and swallowed, so callers carry on without an error.
        /// </summary>
        public void SetTargetPath(string directory, string value)
        {
            try
            {
                UnivHelper.TraceMessage("Session::SetTargetPath('{0}', '{1}')", directory, value);
                SessionObject.SetTargetPath(directory, value);
            }
            catch (System.Exception e)
            {
                UnivHelper.LogMessage(InstallLogMsgType.Warning, "Session::SetTargetPath('{0}', '{1}') failed: {2}:[{3}]", directory, value, e.GetType(), e.Message);
            }
        }

        /// <summary>
        /// An ActionData message replaces the detail text shown for the running action.
        /// </summary>
        public void UpdateProgressText(string progressText)
        {
            UnivHelper.TraceMessage("Session::UpdateProgressText [{0}]", progressText);
            using (var recordProgress = new Record(progressText))
            {
                Session.Message(InstallMessage.ActionData, recordProgress);
            }
        }
    }
}
