/*
 * The step that hands off to the installer. Once initialised, it counts as finished and announces
 * through the event aggregator that the installer should be run with the current config.
 */
using System.Collections.Generic;
using Brarozo.GenHealthCheck.Xml;
using Brarozo.GenHealthCheck.Resources;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.IfxLite;
using Caliburn.Micro;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.Generic.Common.Types;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Steps
{
    public class Step_RunInstaller : StepBase
    {
        public Step_RunInstaller(IGenHealthCheckModel model, IPhase parentPhase)
            : base("STEP_RUN_INSTALLER", model, "Install", parentPhase)
        {
            // The button label is fixed to "Install" for this step.
            NextStepLabel = "Install";
        }

        public ILanviriaUserConfigFile UserConfigFile { get; set; }


        public override void InitialiseItem()
        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);
            SetInitialised();
            CanContinue = true;
            InternalStatus = InternalStatus.HasFinishedRunning;

            // The message is published on the calling thread and carries this step, so subscribers
            // handle it before InitialiseItem returns.
            EventAggregator.PublishOnCurrentThread(AppUIActionMsg.SendRunInstallerWithConfigMessage(this));
        }

        public override IEnumerable<IResult> ExecuteTheGoNextAction()
        {
            // Moving on from this step produces no results to run.
            return null;
        }
    }
}
