/*
 * The installation-specific phase. It fixes the action summary and, for new installs only, adds
 * the directory input steps ahead of the install-specific scan.
 */
using Brarozo.GenHealthCheck.XmlSchema;
using Brarozo.GenHealthCheck.Sequence;
using Brarozo.GenHealthCheck.Sequence.Framework;
using Brarozo.GenHealthCheck.Sequence.Steps;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.SingleTests.Scripting;
using Brarozo.GenHealthCheck.Xml;
using Brarozo.GenHealthCheck.Lanviria.Sequence.Steps;


namespace Brarozo.GenHealthCheck.Lanviria.Sequence.Phases
{
    internal class PhaseInstallSpecificScan : PhaseBase
    {
        public PhaseInstallSpecificScan(ISequence parent)
            : base("PHASE_INSTALL_SPECIFIC_SCAN", parent, "Installation-Specific Scan I")
        {
        }

        protected IXmlSchemaHelper XmlSchemaHelper { get; set; }

        public override void InitialiseItem()
        {
            _log.Info("{0} Key={1}: InitialiseItem", GetType(), Key);
            IActiveInstallInfo activeInstall = Model.ActiveInstall;
            // The summary text is computed here so that Step_FinalSummary can later read it from
            // the config file.
            activeInstall.SetActionSummaryText();
            // Only a new install asks for install and data directories. Upgrades and other actions
            // go straight to the scan step.
            if (activeInstall.InstallTypeAction == PIHCGlobal.INSTALL_NEW)
            {
                Steps.Add(new Step_NewInstallDirectory(Model, this));
                Steps.Add(new Step_NewDataDirectory(Model, this));
            }
            // This scan step is added for every install type, and it always comes last in this
            // phase.
            Steps.Add(new Step_InstallSpecificScan(Model, this));
        }
    }
}
