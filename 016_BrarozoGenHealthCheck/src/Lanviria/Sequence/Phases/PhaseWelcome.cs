/*
 * The opening phase. It records the product key, then adds the welcome step and the generic
 * licence agreement step, in that order.
 */
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Lanviria.Sequence.Steps;
using Brarozo.Lanviria;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Phases
{
    internal class PhaseWelcome : PhaseBase
    {
        public PhaseWelcome(ISequence parent)
            : base("PHASE_WELCOME", parent, "Introduction")
        {
        }

        public override void InitialiseItem()
        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);

            // This overwrites the static product key with the flavour type. SetProductKeyFromModel
            // writes the same static from InstallerSubTypeKey, so whichever runs last decides its
            // value.
            LanviriaGlobal.PRODUCT_KEY = Model.InstallerInfo.Flavour.FlavourType;
            Steps.Add(new Step_Welcome(Model, this));
            Steps.Add(new Brarozo.GenHealthCheck.Sequence.Steps.Step_LicenceAgreement(Model, this));
            // The phase marks itself initialised directly once its steps are added.
            IsInitialised = true;
        }
    }
}
