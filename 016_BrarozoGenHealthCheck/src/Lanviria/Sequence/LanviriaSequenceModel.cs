/*
 * Lanviria's sequence model, exported as the shared ISequenceModel. It fills the injected sequence
 * with the phases the wizard runs through, in order, and turns on the skip-all option.
 */
using System.ComponentModel.Composition;
using Brarozo.GenHealthCheck.Xml;
using Brarozo.Generic;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.Sequence.Steps;

namespace Brarozo.GenHealthCheck.Lanviria.Sequence
{
    [Export(typeof(ISequenceModel))]
    [PartCreationPolicy(CreationPolicy.Shared)]
    internal class LanviriaSequenceModel : SequenceModelBase
    {
        [ImportingConstructor]
        public LanviriaSequenceModel(IGenHealthCheckModel model, ISequence sequence)
            : base("LanviriaSequenceModel", model, sequence)
        {
            // This turns on the option to skip all tests for this sequence.
            HasSkipAllOption = true;
        }

        /// <summary>
        /// Phases run in the order they are appended. Only the OS validation phase comes from the
        /// generic namespace, and it also receives this model.
        /// </summary>
        public override void InitialiseItem()
        {
            Sequence.Phases.AddLast(new Phases.PhaseWelcome(Sequence));
            Sequence.Phases.AddLast(new Phases.PhaseInitialScan(Sequence));
            Sequence.Phases.AddLast(new Brarozo.GenHealthCheck.Sequence.Phases.PhaseOperatingSystemValidation(Sequence, this));
            Sequence.Phases.AddLast(new Phases.PhaseScanPcEnvironment(Sequence));
            Sequence.Phases.AddLast(new Phases.PhaseInstallSpecificScan(Sequence));
            Sequence.Phases.AddLast(new Phases.PhaseRunInstaller(Sequence));
        }


    }
}
