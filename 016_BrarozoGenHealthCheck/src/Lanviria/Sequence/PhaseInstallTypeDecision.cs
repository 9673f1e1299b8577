/*
 * A phase keyed PHASE_INSTALL_TYPE_DECISION whose initialisation only logs. It adds no steps.
 */
using System;
using Brarozo.GenHealthCheck.Xml;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Sequence.Steps;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.SingleTests.Scripting;

namespace Brarozo.GenHealthCheck.Lanviria.Sequence
{
    internal class PhaseInstallTypeDecision : PhaseBase
    {

        /// <summary>
        /// The base constructor takes the key, the owning sequence and the display title.
        /// </summary>
        public PhaseInstallTypeDecision(ISequence parent)
            : base("PHASE_INSTALL_TYPE_DECISION", parent, "Install Type Decision")
        {
            
        }

        public override void InitialiseItem()

        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);
        }


    }
}
