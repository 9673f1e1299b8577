/*
 * A phase that adds the single PC environment scan step, which gathers drive, OS, environment,
 * .NET and existing-installation data.
 */
using System;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Lanviria.Sequence.Steps;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Phases
{
    internal class PhaseScanPcEnvironment : PhaseBase
    {
        public PhaseScanPcEnvironment(ISequence parent)
            : base("PHASE_PC_ENVIRONMENT_SCAN", parent, "PC Environment Scan")
        {
        }

        public override void InitialiseItem()
        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);
            ILanviriaUserConfigFile UCF = Model.ActiveInstall.UserConfigFile as ILanviriaUserConfigFile;
            // This is the only step the phase adds.
            Steps.Add(new Step_ScanPcEnvironment(Model, this));
        }
    }
}
