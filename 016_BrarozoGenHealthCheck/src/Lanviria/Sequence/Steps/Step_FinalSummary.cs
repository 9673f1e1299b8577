/*
 * The final summary step. It shows the action summary stored earlier in the Lanviria config file,
 * and in health-check-only mode it gates moving on behind an explicit agreement. Its button reads
 * "Install" or "Create Shortcut", depending on shortcut mode. That label is fixed in the
 * constructor from the config file's state at the time the step is built. The step counts as
 * finished as soon as it is initialised, and advancing uses the default go-next behaviour.
 */
using System.Collections.Generic;
using Brarozo.GenHealthCheck.Resources;
using Brarozo.GenHealthCheck.Sequence.Framework;

using Brarozo.GenHealthCheck.Xml;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.IfxLite;
using Brarozo.GenHealthCheck.SingleTests.Scripting;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.Lanviria;
using Caliburn.Micro;
using Brarozo.IfxLite.DiskDriveInfo;
using Brarozo.Generic.Common.Types;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Steps
{
    public class Step_FinalSummary : StepBase, IStep_FinalSummary
    {

        public Step_FinalSummary(IGenHealthCheckModel model, IPhase parentPhase)
            : base("STEP_FINAL_SUMMARY", model, "Summary", parentPhase)
        {
            
            // The config file is cast once and kept. A non-Lanviria config file makes the next
            // line throw.
            LanviriaUserConfigFile = Model.ActiveInstall.UserConfigFile as ILanviriaUserConfigFile;
            if (!LanviriaUserConfigFile.IsInShortcutMode)
                NextStepLabel = "Install";
            else
                NextStepLabel = "Create Shortcut";
        }

        private ILanviriaUserConfigFile LanviriaUserConfigFile { get; set;  }

        public override void InitialiseItem()
        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);
            SetInitialised();
            // Continuing is allowed at once unless the model asks for a health check only. In that
            // case it stays blocked until HasAgreedFinalScreen is set to true.
            CanContinue = !Model.ActiveInstall.ShouldRunHealthCheckOnly;
            InternalStatus = InternalStatus.HasFinishedRunning;
        }

        public override IEnumerable<IResult> ExecuteTheGoNextAction()
        {
            return DefaultExecuteTheGoNextAction();
        }

        #region IStep_FinalSummary Members

        public string ActionSummaryText
        {
            get
            {
                // The text returned is the one SetActionSummaryText wrote during the
                // install-specific scan phase.
                string txt = LanviriaUserConfigFile.ActionSummaryText;
                return txt;
            }
        }

        public bool HasAgreedFinalScreen
        {
            get
            {
                return Model.ActiveInstall.HasAgreedFinalScreen;
            }
            set
            {
                // The agreement flag drives CanContinue directly, so clearing the agreement blocks
                // continuing again even in a full install. The value is then stored on the shared
                // active-install info.
                if (value)
                    CanContinue = true;
                else
                    CanContinue = false;

                Model.ActiveInstall.HasAgreedFinalScreen = value;
            }
        }

        #endregion
    }
}
